Imports Mono.Unix.Native

''' <summary>
''' Rights for hosts without Windows access control lists (Mono on Unix, where GetAccessControl
''' throws PlatformNotSupportedException): the system itself is asked what the current user may
''' do with a path, and "change access for everyone" becomes the permission bits.
''' </summary>
Module modFileDirRightsUnix
  ' Paths here are joined with "\", which Unix system calls do not read as a separator.
  Private Function UnixPath(ByVal strPath As String) As String
    Return strPath.Replace("\"c, "/"c)
  End Function

  ' * Ändern-Berechtigung für alle: rwx for folders, rw for files
  Public Function SetUnixAccountRights(ByVal strPath As String) As Boolean
    Dim strUnixPath As String = UnixPath(strPath)
    Dim aktRechte As FilePermissions = If(IO.Directory.Exists(strUnixPath), FilePermissions.ACCESSPERMS, FilePermissions.DEFFILEMODE)
    Return Syscall.chmod(strUnixPath, aktRechte) = 0
  End Function

  ' * What the current user may do with the path: read, write and execute/traverse as access()
  ' * answers; changing rights and taking ownership as the owner or the superuser may.
  Public Function CheckUnixAccountRights(ByVal strPath As String) As AccessRightsDetail
    Dim aktRights As AccessRightsDetail
    Dim strUnixPath As String = UnixPath(strPath)
    Dim aktStat As Stat
    aktRights.strMeldung = ""
    If Syscall.stat(strUnixPath, aktStat) <> 0 Then
      aktRights.strMeldung = Stdlib.strerror(Stdlib.GetLastError()) & ": " & strPath
      Return aktRights
    End If
    Dim bolRead As Boolean = Syscall.access(strUnixPath, AccessModes.R_OK) = 0
    Dim bolWrite As Boolean = Syscall.access(strUnixPath, AccessModes.W_OK) = 0
    Dim bolExecute As Boolean = Syscall.access(strUnixPath, AccessModes.X_OK) = 0
    Dim bolOwner As Boolean = Syscall.geteuid() = 0 Or Syscall.geteuid() = aktStat.st_uid

    aktRights.bolRead = bolRead
    aktRights.bolReadData = bolRead
    aktRights.bolListDirectory = bolRead
    aktRights.bolReadAttributes = bolRead
    aktRights.bolReadExtendedAttributes = bolRead
    aktRights.bolReadPermissions = True
    aktRights.bolWrite = bolWrite
    aktRights.bolWriteData = bolWrite
    aktRights.bolCreateFiles = bolWrite
    aktRights.bolAppendData = bolWrite
    aktRights.bolCreateDirectories = bolWrite
    aktRights.bolWriteAttributes = bolWrite
    aktRights.bolWriteExtendedAttributes = bolWrite
    aktRights.bolDelete = bolWrite
    aktRights.bolDeleteSubdirectoriesAndFiles = bolWrite
    aktRights.bolTraverse = bolExecute
    aktRights.bolExecuteFile = bolExecute
    aktRights.bolReadAndExecute = bolRead And bolExecute
    aktRights.bolModify = bolRead And bolWrite
    aktRights.bolChangePermissions = bolOwner
    aktRights.bolTakeOwnership = Syscall.geteuid() = 0
    aktRights.bolFullControl = aktRights.bolModify And bolOwner
    aktRights.bolInOrdnung = True
    Return aktRights
  End Function
End Module
