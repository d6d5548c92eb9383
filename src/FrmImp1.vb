Public Class FrmImp1

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Backs up the database to the chosen path, either directly as a .BAK or zipped through a
    ''' staging folder under the application's BackUp directory. Rslt set to True means failure, and
    ''' only a False result shows the success message and closes the dialog.
    ''' </summary>
    Private Sub CmdBackup_Click(sender As Object, e As EventArgs) Handles CmdBackup.Click

        Dim Rslt As Boolean
        Rslt = False
        If DatabaseType = ConnectionString.SqlServer Then
            FrmMain.SaveFileDialog1.Filter = "SQL Server Database Backup Files (*.BAK) | *.BAK"
        ElseIf DatabaseType = ConnectionString.Access Then
            FrmMain.SaveFileDialog1.Filter = "Database Access Backup Files (*.BAK) | *.BAK"
        ElseIf DatabaseType = ConnectionString.MySql Then
            FrmMain.SaveFileDialog1.Filter = "SQL Server Database Backup Files (*.BAK) | *.BAK"
        End If
        ' The filter gets a second pair, so FilterIndex is 1 for the .BAK entry and 2 for the ZIP
        ' entry, because FilterIndex counts from 1.
        FrmMain.SaveFileDialog1.Filter += "|Compressed (Zipped) | *.ZIP"
        ' The dialog belongs to FrmMain and is shared, so each property is set again here instead
        ' of keeping values from earlier use.
        FrmMain.SaveFileDialog1.FileName = ""
        FrmMain.SaveFileDialog1.Title = "Database Backup ..."
        FrmMain.SaveFileDialog1.InitialDirectory = ""
        FrmMain.SaveFileDialog1.ValidateNames = False
        If FrmMain.SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor

            ' Removes an existing target before writing. In the zip path, File.Move at the end
            ' throws if the destination already exists.
            If IO.File.Exists(FrmMain.SaveFileDialog1.FileName) Then
                IO.File.Delete(FrmMain.SaveFileDialog1.FileName)
            End If

            Label1.Text = "Database Backup ..."
            ' Repaints the label now, because the backup that follows runs on the UI thread and
            ' blocks painting until it finishes.
            Me.Update()

            If FrmMain.SaveFileDialog1.FilterIndex = 1 Then
                Rslt = Database_BackUp(FrmMain.SaveFileDialog1.FileName)
            Else
                Try
                    ' For example, if GetFileName returns N, the backup goes to BackUp\N\N.BAK, is
                    ' zipped to BackUp\N.ZIP, and that archive is moved onto the chosen path.
                    Dim FileName As String = GetFileName(FrmMain.SaveFileDialog1.FileName)
                    If Not IO.Directory.Exists(Application.StartupPath + "\BackUp\" + FileName) Then
                        IO.Directory.CreateDirectory(Application.StartupPath + "\BackUp\" + FileName)
                    End If
                    Rslt = Database_BackUp(Application.StartupPath + "\BackUp\" + FileName + "\" + FileName + ".BAK")
                    If Rslt Then
                        Throw New Exception("Database backup did not complete.")
                    End If
                    ' Passing False for includeBaseDirectory puts N.BAK at the archive root. The
                    ' restore handler relies on this when it reads only the top-level files of the
                    ' extracted folder. This call also throws if BackUp\N.ZIP is already present.
                    IO.Compression.ZipFile.CreateFromDirectory(Application.StartupPath + "\BackUp\" + FileName, Application.StartupPath + "\BackUp\" + FileName + ".ZIP", IO.Compression.CompressionLevel.Optimal, False)
                    ' A non-recursive Directory.Delete needs an empty folder, so the .BAK is
                    ' deleted first.
                    IO.File.Delete(Application.StartupPath + "\BackUp\" + FileName + "\" + FileName + ".BAK")
                    IO.Directory.Delete(Application.StartupPath + "\BackUp\" + FileName)
                    IO.File.Move(Application.StartupPath + "\BackUp\" + FileName + ".ZIP", FrmMain.SaveFileDialog1.FileName)
                Catch iee As Exception
                    ' FileName is declared inside the Try block, so the staging path has to be
                    ' worked out again here before cleanup.
                    Dim FldName As String = Application.StartupPath + "\BackUp\" + GetFileName(FrmMain.SaveFileDialog1.FileName)
                    If IO.File.Exists(FldName + ".ZIP") Then
                        IO.File.Delete(FldName + ".ZIP")
                    End If
                    If IO.Directory.Exists(FldName) Then
                        IO.Directory.Delete(FldName, True)
                    End If
                    MessageBox.Show("فشلت عملية إنشاء النسخة الإحتياطية لقاعدة البيانات" + vbCrLf + "Exception message :" + vbCrLf + vbTab + iee.Message, STitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Setting True suppresses the success message and leaves the dialog open so
                    ' the user can try again.
                    Rslt = True
                End Try
            End If

            Me.Cursor = Cursors.Default
            Label1.Text = "Select Backup or Restore Button ..."

            If Not Rslt Then
                MessageBox.Show("تمت عملية إنشاء النسخة الإحتياطية بنجاح", STitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works like the backup handler, with the same reset of the shared dialog, the same filter
    ''' layout and the same meaning of Rslt. A ZIP choice is first extracted into BackUp\N.
    ''' </summary>
    Private Sub CmdRestore_Click(sender As Object, e As EventArgs) Handles CmdRestore.Click
        Dim Rslt As Boolean
        Rslt = False
        If DatabaseType = ConnectionString.SqlServer Then
            FrmMain.OpenFileDialog1.Filter = "SQL Server Database Backup Files (*.BAK) | *.BAK"
        ElseIf DatabaseType = ConnectionString.Access Then
            FrmMain.OpenFileDialog1.Filter = "Database Access Backup Files (*.BAK) | *.BAK"
        ElseIf DatabaseType = ConnectionString.MySql Then
            FrmMain.OpenFileDialog1.Filter = "SQL Server Database Backup Files (*.BAK) | *.BAK"
        End If
        FrmMain.OpenFileDialog1.Filter += "|Compressed (Zipped) | *.ZIP"
        FrmMain.OpenFileDialog1.FileName = ""
        FrmMain.OpenFileDialog1.Title = "Database Restore ..."
        FrmMain.OpenFileDialog1.InitialDirectory = ""
        FrmMain.OpenFileDialog1.ValidateNames = False
        If FrmMain.OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor

            Label1.Text = "Database Restore ..."
            Me.Update()

            If FrmMain.OpenFileDialog1.FilterIndex = 1 Then
                Rslt = Database_Restore(FrmMain.OpenFileDialog1.FileName)
            Else
                Try
                    Dim FileName = GetFileName(FrmMain.OpenFileDialog1.FileName)
                    If Not IO.Directory.Exists(Application.StartupPath + "\BackUp\" + FileName) Then
                        IO.Directory.CreateDirectory(Application.StartupPath + "\BackUp\" + FileName)
                    End If
                    ' From here on, FileName holds the full path of the staging folder rather than
                    ' the bare name.
                    FileName = Application.StartupPath + "\BackUp\" + FileName
                    ' ExtractToDirectory throws if any extracted file already exists. The catch
                    ' block empties this folder so that the next attempt can extract cleanly.
                    IO.Compression.ZipFile.ExtractToDirectory(FrmMain.OpenFileDialog1.FileName, FileName)
                    ' Only the first top-level file is restored, since Exit For ends the loop
                    ' after one call.
                    For Each Fl As String In IO.Directory.EnumerateFiles(FileName)
                        Rslt = Database_Restore(Fl)
                        Exit For
                    Next
                    ' Deletes the extracted files so that the non-recursive Directory.Delete on
                    ' the next line finds an empty folder.
                    For Each Fl As String In IO.Directory.EnumerateFiles(FileName)
                        IO.File.Delete(Fl)
                    Next
                    IO.Directory.Delete(FileName)
                Catch iee As Exception
                    ' FileName is declared inside the Try block, so the staging path has to be
                    ' worked out again here before cleanup.
                    Dim FldName As String = GetFileName(FrmMain.OpenFileDialog1.FileName)
                    If IO.Directory.Exists(Application.StartupPath + "\BackUp\" + FldName) Then
                        FldName = Application.StartupPath + "\BackUp\" + FldName
                        For Each Fl As String In IO.Directory.EnumerateFiles(FldName)
                            IO.File.Delete(Fl)
                        Next
                        IO.Directory.Delete(FldName)
                    End If
                    MessageBox.Show("فشلت عملية استعادة قاعدة البيانات من النسخة الإحتياطية" + vbCrLf + "Exception message :" + vbCrLf + vbTab + iee.Message, STitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Rslt = True
                End Try
            End If

            Me.Cursor = Cursors.Default
            Label1.Text = "Select Backup or Restore Button ..."

            If Not Rslt Then
                MessageBox.Show("تمت عملية استعادة النسخة الإحتياطية بنجاح", STitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If

        End If
    End Sub

End Class
