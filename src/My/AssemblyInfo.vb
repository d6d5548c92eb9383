<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SAD.Tests")>
