Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

''' <summary>
''' Reads and sets access rules on a path and presents the result as a permissions grid.
''' SetAccountRights adds an allow rule giving the Everyone group Modify on a file.
''' CheckAccountRights scans a directory's access rules for entries that apply to the current
''' Windows user and that user's groups, and turns the effective bits into an AccessRightsDetail of
''' flags. MakeAccountRightsTable takes that structure and writes one row per right into a caller's
''' DataTable, so CheckAccountRights has to run first. Both public functions hand off to
''' SetUnixAccountRights or CheckUnixAccountRights when the platform throws
''' PlatformNotSupportedException.
''' </summary>
Module modFileDirRights
  ' *************************************************************************
  ' * Berechtigungen für eine Datei setzen                                  *
  ' *************************************************************************
  Public Structure AccessRightsDetail
    ''' <summary>
    ''' Each right flag is True when at least one allow rule for the current user or one of their
    ''' groups carries all bits of that right, after removing bits denied by earlier deny rules.
    ''' False means not granted by that scan, not necessarily explicitly denied.
    ''' </summary>
    Dim bolFullControl As Boolean
    Dim bolModify As Boolean
    Dim bolReadAndExecute As Boolean
    ''' <summary>
    ''' Filled from the ReadData bit, so it always equals bolReadData; the enum uses the same value
    ''' for both.
    ''' </summary>
    Dim bolListDirectory As Boolean
    Dim bolRead As Boolean
    Dim bolWrite As Boolean
    ''' <summary>
    ''' Filled from the ExecuteFile bit, so it always equals bolExecuteFile.
    ''' </summary>
    Dim bolTraverse As Boolean
    Dim bolReadAttributes As Boolean
    Dim bolReadExtendedAttributes As Boolean
    Dim bolReadData As Boolean
    Dim bolWriteData As Boolean
    ''' <summary>
    ''' Filled from the WriteData bit, so it always equals bolWriteData.
    ''' </summary>
    Dim bolCreateFiles As Boolean
    Dim bolAppendData As Boolean
    Dim bolExecuteFile As Boolean
    ''' <summary>
    ''' Filled from the AppendData bit, so it always equals bolAppendData.
    ''' </summary>
    Dim bolCreateDirectories As Boolean
    Dim bolWriteAttributes As Boolean
    Dim bolWriteExtendedAttributes As Boolean
    Dim bolDeleteSubdirectoriesAndFiles As Boolean
    Dim bolDelete As Boolean
    Dim bolReadPermissions As Boolean
    Dim bolChangePermissions As Boolean
    Dim bolTakeOwnership As Boolean
    ''' <summary>
    ''' True only when CheckAccountRights finished the rule scan without an exception.
    ''' MakeAccountRightsTable does not read it, so callers must check it themselves.
    ''' </summary>
    Dim bolInOrdnung As Boolean
    ''' <summary>
    ''' Holds the exception message when the scan failed, otherwise an empty string.
    ''' </summary>
    Dim strMeldung As String
  End Structure
  '****************************************************************************
  ' * Kontrollfunktion
  Public Function SetAccountRights(ByVal strPath As String) As Boolean
    ' The function result stays False unless every step below succeeds, so any exception leaves
    ' False behind.
    SetAccountRights = False    ' Vorbesetzung
    Try
      ' Only the access rule section is requested, so the owner and audit parts are neither read
      ' nor written back.
      Dim acl As FileSecurity = File.GetAccessControl(strPath, AccessControlSections.Access) ' Ändern-Berechtigung setzen!!
      ' The well-known SID for Everyone is used instead of a name string, so the code does not
      ' depend on the localized group name.
      Dim everyoneSID As New SecurityIdentifier("S-1-1-0")  ' Jeder
      ' Translating the SID gives the account name in the system's language, which the rule
      ' constructor below then takes.
      Dim nt As NTAccount = CType(everyoneSID.Translate(GetType(NTAccount)), NTAccount)
      ' Without inheritance flags, the rule covers only this file object. It allows Modify, which
      ' includes the read, execute, write and delete rights but not permission changes or taking
      ' ownership.
      Dim accessRule As FileSystemAccessRule = New FileSystemAccessRule(nt, FileSystemRights.Modify, AccessControlType.Allow)
      ' Changes only the in-memory copy. An existing allow rule for the same account can be merged
      ' with it instead of being added as a separate entry.
      acl.AddAccessRule(accessRule)
      ' Writes the changed rules back; the change does not take effect until this call returns.
      File.SetAccessControl(strPath, acl)
      SetAccountRights = True   ' Kontrollvariable entsprechend verändern (nur bei Erfolg setzen!!!)
    Catch ex As PlatformNotSupportedException
      ' The Windows access control calls throw this exception where they are not supported, and
      ' the result then comes entirely from the Unix variant.
      SetAccountRights = SetUnixAccountRights(strPath)
    Catch ex As System.Exception
      ' All other failures, such as a missing path or denied access, are shown to the user, and
      ' the function returns False.
      MessageBox.Show(ex.Message, "Berechtigungen setzen", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function
  ' *************************************************************************
  ' * Sicherheit (fileName-Vollname | account-Vollname | rights- Welche Rechte | controlType - ?) setzen!
  Private Sub AddFileSecurity(ByVal fileName As String, ByVal account As String, _
              ByVal rights As FileSystemRights, ByVal controlType As AccessControlType)
    ' Get a FileSecurity object that represents the current security settings.
    Dim fSecurity As FileSecurity = File.GetAccessControl(fileName)
    ' Add the FileSystemAccessRule to the security settings.
    Dim accessRule As New FileSystemAccessRule(account, rights, controlType)
    ' The rule is added to the fetched copy only. The read, add and write order has to stay as it
    ' is, or the rule is either lost or applied to stale settings.
    fSecurity.AddAccessRule(accessRule)
    ' Set the new access settings.
    File.SetAccessControl(fileName, fSecurity)
  End Sub
  ' *************************************************************************
  ' * Sicherheit entfernen
  Private Sub RemoveFileSecurity(ByVal fileName As String, ByVal account As String, _
            ByVal rights As FileSystemRights, ByVal controlType As AccessControlType)
    ' Get a FileSecurity object that represents the current security settings.
    Dim fSecurity As FileSecurity = File.GetAccessControl(fileName)
    ' Remove the FileSystemAccessRule from the security settings.
    fSecurity.RemoveAccessRule(New FileSystemAccessRule(account, rights, controlType))
    ' Set the new access settings.
    File.SetAccessControl(fileName, fSecurity)
  End Sub
  ' *************************************************************************
  ' * Aktuellen Berechtigungsverlauf lesen
  Public Function CheckAccountRights(ByVal strPath As String) As AccessRightsDetail
    ' Vorbesetzung
    CheckAccountRights.bolFullControl = False
    ' A structure-typed function result already starts with every field False or Nothing. These
    ' assignments make the starting state explicit, so a path with no matching allow rule reports
    ' every right as not granted.
    CheckAccountRights.bolModify = False
    CheckAccountRights.bolReadAndExecute = False
    CheckAccountRights.bolListDirectory = False
    CheckAccountRights.bolRead = False
    CheckAccountRights.bolWrite = False
    CheckAccountRights.bolTraverse = False

    CheckAccountRights.bolReadAttributes = False
    CheckAccountRights.bolReadExtendedAttributes = False
    CheckAccountRights.bolReadData = False
    CheckAccountRights.bolWriteData = False
    CheckAccountRights.bolCreateFiles = False
    CheckAccountRights.bolAppendData = False
    CheckAccountRights.bolExecuteFile = False
    CheckAccountRights.bolCreateDirectories = False
    CheckAccountRights.bolWriteAttributes = False
    CheckAccountRights.bolWriteExtendedAttributes = False
    CheckAccountRights.bolDeleteSubdirectoriesAndFiles = False
    CheckAccountRights.bolDelete = False
    CheckAccountRights.bolReadPermissions = False
    CheckAccountRights.bolChangePermissions = False
    CheckAccountRights.bolTakeOwnership = False

    ' Stays False until the loop finishes, so a caller can tell an empty result from a failed
    ' read.
    CheckAccountRights.bolInOrdnung = False
    CheckAccountRights.strMeldung = ""
    Try
      Dim dSecurity As DirectorySecurity
      Dim dACLs As AuthorizationRuleCollection
      Dim dAccessRule As FileSystemAccessRule
      ' The path is opened as a directory, and its rules are read through the DirectoryInfo
      ' object.
      Dim dir As New System.IO.DirectoryInfo(strPath)
      dSecurity = dir.GetAccessControl
      ' Requests both explicit and inherited rules, with identities returned as
      ' SecurityIdentifier. This lets them be compared directly with the SIDs of the current token
      ' below; account names would not match those SIDs.
      dACLs = dSecurity.GetAccessRules(True, True, System.Type.GetType("System.Security.Principal.SecurityIdentifier"))
      ' Nur Regeln für den aktuellen Benutzer und seine Gruppen zählen; in der Reihenfolge der Liste
      ' nimmt eine Verweigerung ihre Rechte allen späteren Zulassungen
      Dim aktIdentity As WindowsIdentity = WindowsIdentity.GetCurrent()
      ' The token's group SIDs plus the user's own SID form the set of identities whose rules
      ' count.
      Dim aktSIDs As New List(Of IdentityReference)(aktIdentity.Groups)
      aktSIDs.Add(aktIdentity.User)
      ' Zero means no bits are denied yet. Deny rules only add bits to this mask as the loop goes
      ' on.
      Dim deniedRights As FileSystemRights = 0
      For Each dAccessRule In dACLs
        ' Rules for other users or groups are skipped completely, so they neither grant nor deny
        ' anything here.
        If Not aktSIDs.Contains(dAccessRule.IdentityReference) Then Continue For
        ' A deny rule adds its bits to the mask before the mask is applied. Each later allow rule
        ' loses those bits, but flags already set to True by earlier allow rules are never reset.
        If dAccessRule.AccessControlType = AccessControlType.Deny Then deniedRights = deniedRights Or dAccessRule.FileSystemRights
        ' Example: a Deny of WriteData followed by an Allow of Modify gives Modify without
        ' WriteData. The Modify and Write checks then fail, while ReadAndExecute, Read and Delete
        ' still pass.
        Dim aktRights As FileSystemRights = dAccessRule.FileSystemRights And Not deniedRights
        ' Full control
        If (aktRights And FileSystemRights.FullControl) = FileSystemRights.FullControl _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' FullControl is a combination of all right bits, so a single missing bit, including one
          ' removed by the deny mask, keeps this flag False. Every check also requires an Allow
          ' rule, so deny rules never set flags.
          CheckAccountRights.bolFullControl = True
        End If
        ' Modify
        If (aktRights And FileSystemRights.Modify) = FileSystemRights.Modify _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' Modify needs all of its Read, Write, Execute and Delete bits, so an allow rule of Read
          ' alone does not satisfy it.
          CheckAccountRights.bolModify = True
        End If
        ' Read and Execute 
        If (aktRights And FileSystemRights.ReadAndExecute) = FileSystemRights.ReadAndExecute _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolReadAndExecute = True
        End If

        ' Ordnerinhalt anzeigen -> ReadData!
        If (aktRights And FileSystemRights.ReadData) = FileSystemRights.ReadData _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' Uses the same bit as the ReadData check below, because on directories ReadData stands
          ' for listing the contents.
          CheckAccountRights.bolListDirectory = True
        End If

        ' Read
        If (aktRights And FileSystemRights.Read) = FileSystemRights.Read _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' Read is itself a group of bits: ReadData, ReadAttributes, ReadExtendedAttributes and
          ' ReadPermissions. All four must survive the mask.
          CheckAccountRights.bolRead = True
        End If
        ' Write
        If (aktRights And FileSystemRights.Write) = FileSystemRights.Write _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' Write likewise needs WriteData, AppendData, WriteAttributes and
          ' WriteExtendedAttributes together.
          CheckAccountRights.bolWrite = True
        End If
        ' Traverse Folder -> Ordner durchsuchen/Dateien ausführen -> ExecuteFile!
        If (aktRights And FileSystemRights.ExecuteFile) = FileSystemRights.ExecuteFile _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' ExecuteFile is the bit that means traversing on directories, so this flag and
          ' bolExecuteFile are always filled from the same test.
          CheckAccountRights.bolTraverse = True
        End If

        ' Restliche Berechtigungen!

        ' Read Atributes
        If (aktRights And FileSystemRights.ReadAttributes) = FileSystemRights.ReadAttributes _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolReadAttributes = True
        End If
        ' Read Extended Atributes
        If (aktRights And FileSystemRights.ReadExtendedAttributes) = FileSystemRights.ReadExtendedAttributes _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolReadExtendedAttributes = True
        End If
        ' Read Data -> Ordnerinhalt auflisten (s.o.)
        If (aktRights And FileSystemRights.ReadData) = FileSystemRights.ReadData _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolReadData = True
        End If
        ' Write Data
        If (aktRights And FileSystemRights.WriteData) = FileSystemRights.WriteData _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolWriteData = True
        End If
        ' Create Files -> WriteData
        If (aktRights And FileSystemRights.WriteData) = FileSystemRights.WriteData _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' Same test as bolWriteData, because on directories the WriteData bit means creating
          ' files.
          CheckAccountRights.bolCreateFiles = True
        End If
        ' Append Data
        If (aktRights And FileSystemRights.AppendData) = FileSystemRights.AppendData _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolAppendData = True
        End If
        ' Ausführen von Anwendungsdateien -> ExecuteFile
        If (aktRights And FileSystemRights.ExecuteFile) = FileSystemRights.ExecuteFile _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolExecuteFile = True
        End If
        ' Ordner erstellen -> AppendData
        If (aktRights And FileSystemRights.AppendData) = FileSystemRights.AppendData _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' Same test as bolAppendData, because on directories the AppendData bit means creating
          ' subdirectories.
          CheckAccountRights.bolCreateDirectories = True
        End If
        ' Write Atributes
        If (aktRights And FileSystemRights.WriteAttributes) = FileSystemRights.WriteAttributes _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolWriteAttributes = True
        End If
        ' Write Extended Atributes
        If (aktRights And FileSystemRights.WriteExtendedAttributes) = FileSystemRights.WriteExtendedAttributes _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolWriteExtendedAttributes = True
        End If
        ' Unterordner und Dateien löschen
        If (aktRights And FileSystemRights.DeleteSubdirectoriesAndFiles) = FileSystemRights.DeleteSubdirectoriesAndFiles _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          ' This bit is separate from Delete. It lets the holder remove children of the folder,
          ' whereas Delete applies to the object itself.
          CheckAccountRights.bolDeleteSubdirectoriesAndFiles = True
        End If
        ' Delete 
        If (aktRights And FileSystemRights.Delete) = FileSystemRights.Delete _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolDelete = True
        End If
        ' Read Permissions 
        If (aktRights And FileSystemRights.ReadPermissions) = FileSystemRights.ReadPermissions _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolReadPermissions = True
        End If
        ' Change Permissions 
        If (aktRights And FileSystemRights.ChangePermissions) = FileSystemRights.ChangePermissions _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolChangePermissions = True
        End If
        ' Take Ownership 
        If (aktRights And FileSystemRights.TakeOwnership) = FileSystemRights.TakeOwnership _
          AndAlso dAccessRule.AccessControlType = AccessControlType.Allow Then
          CheckAccountRights.bolTakeOwnership = True
        End If
        CheckAccountRights.strMeldung = ""
      Next

      ' Reached only if no rule threw during the scan. In the general catch below this stays
      ' False, while flags set before the failure keep their values.
      CheckAccountRights.bolInOrdnung = True

    Catch ex As PlatformNotSupportedException
      ' Replaces the whole structure, defaults included, with the Unix result, so nothing from the
      ' Windows attempt remains.
      CheckAccountRights = CheckUnixAccountRights(strPath)
    Catch ex As System.Exception
      ' Keeps bolInOrdnung False and records the message for the caller instead of showing a
      ' dialog, unlike SetAccountRights.
      CheckAccountRights.strMeldung = ex.Message
    End Try
  End Function

  ' *************************************************************************************************************
  ' * UserRights - DataTable füllen!
  Public Sub MakeAccountRightsTable(ByVal aktAccountRights As AccessRightsDetail, ByRef dtAktDaten As DataTable)
    ' Datacolumns
    dtAktDaten.Columns.Add("Berechtigungen", Type.GetType("System.String"))
    ' The columns are added unconditionally, so the caller must pass a table without these column
    ' names. A second call on the same table throws a duplicate column error before any row is
    ' written.
    dtAktDaten.Columns.Add("Zulassen", Type.GetType("System.Boolean"))
    ' This column is always the negation of Zulassen; it does not show whether an explicit deny
    ' rule exists.
    dtAktDaten.Columns.Add("Verweigern", Type.GetType("System.Boolean"))
    ' Row Daten
    Dim dRow As System.Data.DataRow
    ' Vollzugriff
    dRow = dtAktDaten.NewRow
    ' The row is still detached here, so the edit bracket only groups the three value assignments
    ' before the row is added.
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Vollzugriff"
    If aktAccountRights.bolFullControl = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    ' Rows are appended in the order of these blocks, which follows the field order of
    ' AccessRightsDetail. That gives 22 rows, one for each right flag; bolInOrdnung and strMeldung
    ' are not shown.
    dtAktDaten.Rows.Add(dRow)

    ' Ändern 
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Ändern"
    If aktAccountRights.bolModify = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Lesen, Ausführen 
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Lesen, Ausführen"
    If aktAccountRights.bolReadAndExecute = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Ordnerinhalt anzeigen 
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Ordnerinhalt anzeigen"
    ' Shows the same value as the Dateien lesen / Daten lesen row, since both flags come from the
    ' ReadData bit.
    If aktAccountRights.bolListDirectory = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Lesen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Lesen"
    If aktAccountRights.bolRead = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Schreiben
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Schreiben"
    If aktAccountRights.bolWrite = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Ordner durchsuchen/Datei ausführen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Ordner durchsuchen / Datei ausführen"
    ' Shows the same value as the Anwendungsdatei ausführen row, since both flags come from the
    ' ExecuteFile bit.
    If aktAccountRights.bolTraverse = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Restliche Berechtigungen!
    ' Attribute (lesen)
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Attribute (lesen)"
    If aktAccountRights.bolReadAttributes = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Erweiterte Attribute lesen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Erweiterte Attribute lesen"
    If aktAccountRights.bolReadExtendedAttributes = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Dateien lesen/Daten lesen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Dateien lesen / Daten lesen"
    If aktAccountRights.bolReadData = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Dateien öffnen/Daten schreiben
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Dateien öffnen / Daten schreiben"
    If aktAccountRights.bolWriteData = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Dateien erstellen/Daten schreiben
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Dateien erstellen / Daten schreiben"
    ' Matches the Daten schreiben row above, since both flags come from the WriteData bit.
    If aktAccountRights.bolCreateFiles = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Dateien öffnen/Daten anhängen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Dateien öffnen / Daten anhängen"
    If aktAccountRights.bolAppendData = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Anwendungsdatei ausführen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Anwendungsdatei ausführen"
    If aktAccountRights.bolExecuteFile = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Ordner erstellen/Daten anhängen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Ordner erstellen / Daten anhängen"
    ' Matches the Daten anhängen row above, since both flags come from the AppendData bit.
    If aktAccountRights.bolCreateDirectories = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Attribute (schreiben)
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Attribute (schreiben)"
    If aktAccountRights.bolWriteAttributes = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Erweiterte Attribute schreiben
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Erweiterte Attribute schreiben"
    If aktAccountRights.bolWriteExtendedAttributes = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Unterordner und Dateien löschen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Unterordner und Dateien löschen"
    If aktAccountRights.bolDeleteSubdirectoriesAndFiles = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Löschen
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Löschen"
    If aktAccountRights.bolDelete = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Berechtigungen (lesen)
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Berechtigungen (lesen)"
    If aktAccountRights.bolReadPermissions = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Berechtigungen (ändern)
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Berechtigungen (ändern)"
    If aktAccountRights.bolChangePermissions = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

    ' Besitz (übernehmen)
    dRow = dtAktDaten.NewRow
    dRow.BeginEdit()
    dRow("Berechtigungen") = "Besitz (übernehmen)"
    ' The last row added; with it the table holds the complete set, and no other column or row is
    ' changed.
    If aktAccountRights.bolTakeOwnership = True Then
      dRow("Zulassen") = True
      dRow("Verweigern") = False
    Else
      dRow("Zulassen") = False
      dRow("Verweigern") = True
    End If
    dRow.EndEdit()
    dtAktDaten.Rows.Add(dRow)

  End Sub
End Module
