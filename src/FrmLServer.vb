Imports System.Data.SqlClient
''' <summary>
''' Lists the databases of the SQL Server that SrvrConnectionString points at, so FrmNew can take
''' one by name. OK returns the selected name in List1.
''' </summary>
Public Class FrmLServer
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        List1.Items.Clear()
        Try
            Using Cn As New SqlConnection(SrvrConnectionString & "Initial Catalog=Master;"), Cmd As New SqlCommand("SELECT [name] FROM sys.databases Order By [name]", Cn)
                Cn.Open()
                Using DR As SqlDataReader = Cmd.ExecuteReader()
                    While DR.Read()
                        List1.Items.Add(DR("name").ToString)
                    End While
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle)
        End Try
    End Sub
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click, List1.DoubleClick
        If List1.SelectedIndex < 0 Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub
End Class
