Imports Mono.Unix.Native

''' <summary>
''' Serial number of a volume. Windows gives it for a drive root such as "C:\"; this host has no
''' drive letters and no volume serial, so the file system id that statvfs reports for the root
''' "/" stands in (its low 32 bits, read as a signed number like the Windows serial).
''' </summary>
Public Class clsGetVolumeInformation
    Public Property VolumeSerial As Integer = 0

    Public Sub GetInformations(ByVal strRootPath As String)
        ' The drive part ("X:\") is cut off; what is left names a folder on this host only as "/".
        Dim strPfad As String = strRootPath.Split(":"c)(0)
        If Not strPfad.StartsWith("/") Then strPfad = "/"

        Dim aktStatvfs As Statvfs
        If Syscall.statvfs(strPfad, aktStatvfs) <> 0 Then Exit Sub

        Dim lngSerial As Long = CLng(aktStatvfs.f_fsid And &HFFFFFFFFUL)
        If lngSerial > Integer.MaxValue Then lngSerial -= 4294967296L
        VolumeSerial = CInt(lngSerial)
    End Sub
End Class
