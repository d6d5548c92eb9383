' Stand-in for Scripting.FileSystemObject (Microsoft Scripting Runtime, COM; ProgId
' "Scripting.FileSystemObject"): Drives lists the machine's real drives (System.IO.DriveInfo)
' with the FileSystemObject DriveType codes. It reports only drives that exist.
Namespace Global.Scripting
    <Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public ReadOnly Property Drives As List(Of Drive)
            Get
                Dim L As New List(Of Drive)
                For Each D As IO.DriveInfo In IO.DriveInfo.GetDrives()
                    L.Add(New Drive(D))
                Next
                Return L
            End Get
        End Property
    End Class

    Public Class Drive
        ''' <summary>0 unknown, 1 removable, 2 fixed, 3 network, 4 CD-ROM, 5 RAM disk.</summary>
        Public ReadOnly DriveType As Integer
        ''' <summary>The letter without ":" ("" where the drive has none, as on Linux).</summary>
        Public ReadOnly DriveLetter As String
        ''' <summary>The share of a network drive, else "".</summary>
        Public ReadOnly ShareName As String

        Friend Sub New(ByVal D As IO.DriveInfo)
            Select Case D.DriveType
                Case IO.DriveType.Removable : DriveType = 1
                Case IO.DriveType.Fixed : DriveType = 2
                Case IO.DriveType.Network : DriveType = 3
                Case IO.DriveType.CDRom : DriveType = 4
                Case IO.DriveType.Ram : DriveType = 5
            End Select
            DriveLetter = If(D.Name.Length >= 2 AndAlso D.Name(1) = ":"c, D.Name.Substring(0, 1), "")
            ShareName = If(DriveType = 3, D.Name, "")
        End Sub
    End Class
End Namespace
