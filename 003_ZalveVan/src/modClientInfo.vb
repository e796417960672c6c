' Gathers facts about the local machine and writes each one as a Name/Inhalt row into a
' caller-supplied DataTable. Each value goes through strClientInfoEncrypt before it is stored.
' Every probe runs in its own Try block, so a failing probe only sets its own value to a fallback
' ("n.b." or "0") and collection goes on. The machine ID is fetched lazily through GetMachineID
' and cached in modGlobals before any rows are built. A final summary row repeats the plain values
' as text lines. GetOSISServer stands alone and repeats the same "SERVER" test on the OS name.
Option Strict Off
Option Explicit On
Module modClientInfo
	'##ModelId=399A15F2016E
	Function GetOSISServer() As Boolean

        ' Stays False unless the OS name is read and contains "SERVER", so a failing read also
        ' gives False.
        Dim bRet As Boolean = False
        Dim strOS As String = ""

        Try
            strOS = My.Computer.Info.OSFullName

            ' UCase makes the test case-insensitive, so "Windows Server" matches. InStr is 1-based
            ' and returns 0 when the text is absent.
            If InStr(UCase(strOS), "SERVER") > 0 Then
                bRet = True
            End If

        Catch ex As System.Exception
            strOS = "n.b."
        End Try

        Return bRet

	End Function
    ''' <summary>
    ''' The dtInfo table must already have "Name" and "Inhalt" columns. Rows are only appended here,
    ''' and any rows already in the table are left in place.
    ''' </summary>
    Public Sub MakeOperatingSystemInformation(ByRef dtInfo As System.Data.DataTable)

        Dim row As System.Data.DataRow

        Dim strMiName As String = ""
        Dim IPNetwork As NetworkInformation
        Dim strMiDoOrWo As String = ""
        ' Art codes set below: 0 for unknown or failed, 1 for a workgroup, 2 for a domain, 3 for
        ' any other join status.
        Dim strMiDoOrWoArt As String = "0"
        Dim strMiDoOrWoName As String = ""
        Dim strMiDNSHostName As String = ""
        Dim strMiLANIP As String = ""
        Dim strMiOSFullName As String = ""
        ' Becomes "JA" only after a successful OS name read that contains "SERVER". Otherwise it
        ' keeps "NEIN", including when the read fails.
        Dim strMiOSIsServer As String = "NEIN"
        Dim strMiOSVersion As String = ""
        Dim strMiProcessorCount As String = "0"
        Dim strMiSystemDirectory As String = ""
        Dim strZusammenfassung As String = ""

        Try
            ' Rechnername
            strMiName = System.Environment.MachineName
        Catch ex As System.Exception
            strMiName = "n.b."
        End Try

        Try
            ' Domäne oder Arbeitsgruppe
            IPNetwork = NetworkInformation.LocalComputer
            ' The same DomainName property feeds the name for both the workgroup and the domain
            ' case. Any other status gets an empty name.
            If IPNetwork.Status = NetworkInformation.JoinStatus.Workgroup Then
                strMiDoOrWo = "Arbeitsgruppe"
                strMiDoOrWoArt = "1"
                strMiDoOrWoName = IPNetwork.DomainName
            ElseIf IPNetwork.Status = NetworkInformation.JoinStatus.Domain Then
                strMiDoOrWo = "Domain"
                strMiDoOrWoArt = "2"
                strMiDoOrWoName = IPNetwork.DomainName
            Else
                strMiDoOrWo = "Not Defined"
                strMiDoOrWoArt = "3"
                strMiDoOrWoName = ""
            End If

        Catch ex As System.Exception
            strMiDoOrWo = "n.b."
            strMiDoOrWoArt = "0"
            strMiDoOrWoName = "n.b."
        End Try

        Try
            ' DNS-Host
            strMiDNSHostName = System.Net.Dns.GetHostName()

            Dim ipEntry As System.Net.IPAddress

            For Each ipEntry In System.Net.Dns.GetHostAddresses(strMiDNSHostName)
                ' No separator is added before the first address, because the string is still
                ' empty at that point.
                If strMiLANIP <> "" Then
                    strMiLANIP = strMiLANIP & " | " & ipEntry.ToString()
                Else
                    strMiLANIP = strMiLANIP & ipEntry.ToString()
                End If
            Next ipEntry

        Catch ex As System.Exception
            ' A failure here overwrites both values, even if the host name was already read before
            ' the address lookup failed.
            strMiLANIP = "n.b."
            strMiDNSHostName = "n.b."
        End Try

        Try
            ' OS FullName
            strMiOSFullName = My.Computer.Info.OSFullName

            If InStr(UCase(strMiOSFullName), "SERVER") > 0 Then
                strMiOSIsServer = "JA"
            End If

        Catch ex As System.Exception
            strMiOSFullName = "n.b."
        End Try

        Try
            ' OS Version
            strMiOSVersion = My.Computer.Info.OSVersion

        Catch ex As System.Exception
            strMiOSVersion = "n.b."
        End Try

        Try
            ' Processor Count
            strMiProcessorCount = CStr(System.Environment.ProcessorCount)

        Catch ex As System.Exception
            ' A processor count that can't be read is reported as "0", not as "n.b.".
            strMiProcessorCount = "0"
        End Try

        Try
            ' System Directory
            strMiSystemDirectory = System.Environment.SystemDirectory

        Catch ex As System.Exception
            ' This fallback is "0", unlike the "n.b." used by the other text values.
            strMiSystemDirectory = "0"
        End Try

        ' The machine ID is computed only while the global is still empty. Later calls in the same
        ' process reuse the cached value.
        If modGlobals.strSYSMachineID = "" Then
            modGlobals.strSYSMachineID = GetMachineID()

        End If

        ' Row-Schleife
        ' ============

        ' IDMachine
        row = dtInfo.NewRow()
        ' Both the key and the value pass through strClientInfoEncrypt, so the stored table holds
        ' no plain key names.
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("IDMachine")
        row("Inhalt") = strClientInfoEncrypt(strSYSMachineID)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        ' SW-Version
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("SWVersion")
        ' The version comes from the global strSYSZalveVanVersion, not from this module.
        row("Inhalt") = strClientInfoEncrypt(strSYSZalveVanVersion)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        ' SW-Art Immer 1 = Client
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("SWArt")
        ' The value is always the fixed "1", whatever the machine.
        row("Inhalt") = strClientInfoEncrypt("1")
        row.EndEdit()
        dtInfo.Rows.Add(row)

        ' ClientRechnerName
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientRechnerName")
        row("Inhalt") = strClientInfoEncrypt(strMiName)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        ' The summary gathers the plain values as "Key: value" lines ending in CRLF. The machine
        ' ID, software version and SWArt are not part of it.
        strZusammenfassung = strZusammenfassung & "ClientRechnerName: " & strMiName & vbCrLf

        ' ClientDoOrWo
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientDoOrWo")
        row("Inhalt") = strClientInfoEncrypt(strMiDoOrWo)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientDoOrWo: " & strMiDoOrWo & vbCrLf

        ' ClientDoOrWoArt
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientDoOrWoArt")
        row("Inhalt") = strClientInfoEncrypt(strMiDoOrWoArt)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientDoOrWoArt: " & strMiDoOrWoArt & vbCrLf

        ' ClientDoOrWoName
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientDoOrWoName")
        row("Inhalt") = strClientInfoEncrypt(strMiDoOrWoName)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientDoOrWoName: " & strMiDoOrWoName & vbCrLf

        ' ClientDNSHostName
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientDNSHostName")
        row("Inhalt") = strClientInfoEncrypt(strMiDNSHostName)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientDNSHostName: " & strMiDNSHostName & vbCrLf

        ' ClientLanIP
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientLanIP")
        row("Inhalt") = strClientInfoEncrypt(strMiLANIP)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientLanIP: " & strMiLANIP & vbCrLf

        ' ClientOSFullName
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientOSFullName")
        row("Inhalt") = strClientInfoEncrypt(strMiOSFullName)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientOSFullName: " & strMiOSFullName & vbCrLf

        ' ClientOSIsServer
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientOSIsServer")
        row("Inhalt") = strClientInfoEncrypt(strMiOSIsServer)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientOSIsServer: " & strMiOSIsServer & vbCrLf

        ' ClientOSVersion
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientOSVersion")
        row("Inhalt") = strClientInfoEncrypt(strMiOSVersion)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientOSVersion: " & strMiOSVersion & vbCrLf

        ' ClientProcessorCount
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientProcessorCount")
        row("Inhalt") = strClientInfoEncrypt(strMiProcessorCount)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        strZusammenfassung = strZusammenfassung & "ClientProcessorCount: " & strMiProcessorCount & vbCrLf

        ' ClientSystemDirectory
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientSystemDirectory")
        row("Inhalt") = strClientInfoEncrypt(strMiSystemDirectory)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        ' The last entry has no trailing CRLF, so the summary does not end in an empty line.
        strZusammenfassung = strZusammenfassung & "ClientSystemDirectory: " & strMiSystemDirectory

        ' ClientZusammenfassung
        row = dtInfo.NewRow()
        row.BeginEdit()
        row("Name") = strClientInfoEncrypt("ClientZusammenfassung")
        ' The whole multi-line summary is passed to strClientInfoEncrypt as one string.
        row("Inhalt") = strClientInfoEncrypt(strZusammenfassung)
        row.EndEdit()
        dtInfo.Rows.Add(row)

        ' AcceptChanges marks every row in the table as Unchanged, including rows that were there
        ' before. After this, GetChanges no longer reports them as added.
        dtInfo.AcceptChanges()

    End Sub

End Module
