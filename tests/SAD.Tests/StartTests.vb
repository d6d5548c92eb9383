''' <summary>
''' The start sequence and the rules it rests on.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Database_name_comes_from_the_file_for_files_and_is_the_name_on_a_server()
        ' The daily backup names its zip after Safe_Datafile(DataName).
        DatabaseType = 1
        Assert.Equal("Shop", Safe_Datafile("C:\Data\Shop.DAT"))
        DatabaseType = 0
        Assert.Equal("Shop", Safe_Datafile("Shop"))
        DatabaseType = 1
    End Sub
End Class
