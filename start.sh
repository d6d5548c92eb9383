#!/bin/bash
# Builds the program if needed and starts it under Mono from its output folder.
cd "$(dirname "$0")"
OUT=src/bin/Debug
dotnet build src/SAD.vbproj -nologo -v q || exit 1
cd "$OUT" && MONO_IOMAP=all LANG=C.UTF-8 exec mono SAD.exe "$@"
