' Loads and stores the license and proxy settings kept in an OleDb database and turns them into
' module-wide state used elsewhere. The read routines fill dtProxy and dtLizenzen, check each
' license row through GetLizenzGesamtDetail and copy the first row's values into the strSYS,
' intSYS and datSYS globals; bolSYSLizenzGueltig is set only when that row passes the checks for
' the current machine ID and its stored last-start time. Each write routine follows the same
' two-phase pattern: open a write connection, fill a table, close it, change the rows in memory,
' then reopen and push the changes back through an OleDbCommandBuilder. Timestamps written to
' strWert1 and proDruck are formatted as yyyyMMddHHmmss and passed through strClientInfoEncrypt,
' and the read side reverses this with strClientInfoDecrypt and ParseExact. MakeDruckMeldung ties
' the parts together: it refreshes the state with MakeStart, counts the proDruck rows and sends
' them to a web service.
Imports System.Data.OleDb

Module modDaten

    ''' <summary>
    ''' Connection shared by MakeStart, LizenzDatenlesen and ProxyDatenlesen; each one replaces it
    ''' with a new connection from strConnectionRead and closes and disposes it before returning, so
    ''' nothing stays open between calls.
    ''' </summary>
    Dim myConn As OleDbConnection
    Dim myConnUser As OleDbConnection

#Region "Lesen"

    ''' <summary>
    ''' Refreshes the proxy and license globals from the database and decides whether the license is
    ''' valid on this machine. Returns "Conn" when the connection cannot be opened and an empty
    ''' string otherwise, even when a query failed and was only reported by message box.
    ''' </summary>
    Public Function MakeStart() As String
        Dim strSQL As String
        Dim myCommand As OleDbCommand
        Dim myDataAdapter As OleDbDataAdapter
        Dim drLizenz As DataRow
        Dim strFehler As String

        strFehler = ""
        myConn = New OleDbConnection(strConnectionRead)

        ' A failed open jumps straight to the return, before the reset below, so the previous
        ' globals and tables stay as they were.
        Try
            myConn.Open()
        Catch exp As Exception
            strFehler = "Conn"
            myConn.Dispose()
            GoTo endMakeStart
        End Try

        ' All license globals are cleared before any query, so a later early exit leaves the
        ' license marked invalid instead of carrying values from an earlier call.
        bolSYSLizenzGueltig = False
        strSYSKunde = ""
        strSYSOrt = ""
        strSYSLizenzkey = ""
        strSYSRegistrierkey = ""
        strSYSFreischaltkey = ""
        intSYSLizenznummer = 0
        intSYSLizenzart = 0
        intSYSIDProduktgruppe = 0
        strSYSIDLizenzen = ""
        datSYSGueltigAb = Nothing
        datSYSGueltigBis = Nothing
        datSYSLastStart = Nothing

        ' The machine ID is read once per call and later converted with CLng to compare it with
        ' intHDNrGesamt from GetLizenzGesamtDetail.
        strSYSMachineID = GetMachineID()

        ' Both tables must already exist before this call, because Dispose is called on them
        ' before they are replaced by fresh empty tables.
        dtProxy.Dispose()
        dtLizenzen.Dispose()

        dtProxy = New DataTable
        dtLizenzen = New DataTable

        strSQL = "SELECT IDProxy, ProxyServer, ProxyUser, ProxyPassword, ProxyDomain, ProxyAuthType"
        strSQL = strSQL & " FROM vgProxy"
        myCommand = New OleDbCommand(strSQL, myConn)
        Try
            myDataAdapter = New OleDbDataAdapter(myCommand)
            myDataAdapter.Fill(dtProxy)
            myDataAdapter.Dispose()
            myCommand.Dispose()
        Catch exp As Exception
            ' A failed proxy query is only shown; the code below then finds an empty table and
            ' keeps the empty proxy values.
            MsgBox(exp.Message, MsgBoxStyle.Critical)
        Finally
            myDataAdapter.Dispose()
            myCommand.Dispose()
        End Try

        strSYSProxyServer = ""
        strSYSProxyUser = ""
        strSYSProxyPassword = ""
        strSYSProxyDomain = ""
        strSYSProxyAuthType = 0

        ' Only the first proxy row is used; with no rows the proxy globals keep the empty and zero
        ' values set just above.
        If dtProxy.Rows.Count > 0 Then

            drLizenz = dtProxy.Rows(0)

            If Not IsDBNull(drLizenz.Item("ProxyServer")) Then strSYSProxyServer = CStr(drLizenz.Item("ProxyServer"))
            If Not IsDBNull(drLizenz.Item("ProxyUser")) Then strSYSProxyUser = CStr(drLizenz.Item("ProxyUser"))
            If Not IsDBNull(drLizenz.Item("ProxyPassword")) Then strSYSProxyPassword = CStr(drLizenz.Item("ProxyPassword"))
            ' The stored password is decrypted only when it is non-empty, so an empty or null
            ' column leaves an empty password.
            If strSYSProxyPassword <> "" Then
                strSYSProxyPassword = strDecrypt(strSYSProxyPassword)
            End If
            If Not IsDBNull(drLizenz.Item("ProxyDomain")) Then strSYSProxyDomain = CStr(drLizenz.Item("ProxyDomain"))
            If Not IsDBNull(drLizenz.Item("ProxyAuthType")) Then strSYSProxyAuthType = CShort(drLizenz.Item("ProxyAuthType"))

        End If

        ' The ORDER BY makes row 0, which supplies the global license values, the row with the
        ' lowest license number; the DefaultView sort set after filling does not change the order
        ' of Rows.
        strSQL = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung, LizenzkeyZusatz, FreischaltungAm, IDLizenztyp, IDLizenzart, IDINTProduktgruppe, strWert1, Aenderung"
        strSQL = strSQL & " FROM staLizenzen"
        strSQL = strSQL & " ORDER BY Lizenznummer"

        myCommand = New OleDbCommand(strSQL, myConn)

        Try
            myDataAdapter = New OleDbDataAdapter(myCommand)
            myDataAdapter.Fill(dtLizenzen)
            dtLizenzen.DefaultView.Sort = "Lizenznummer"
            myDataAdapter.Dispose()
            myCommand.Dispose()

            ' These computed columns are not part of the query and are filled in memory by
            ' MakeAuswertungLizenzenZusatz; unlike LizenzDatenlesen, no GueltigBis column is added
            ' here.
            dtLizenzen.Columns.Add("Schulversion", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("PDFDrucken", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("PDFSpeichern", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("PDFTextKopieren", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("Drucken", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("GueltigAb", Type.GetType("System.DateTime"))
            dtLizenzen.Columns.Add("Gueltig", Type.GetType("System.Boolean"))
            MakeAuswertungLizenzenZusatz(dtLizenzen)

        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical)
        Finally
            myDataAdapter.Dispose()
            myCommand.Dispose()
        End Try

        ' Accepting changes marks every row unchanged, so the in-memory evaluation does not count
        ' as pending edits.
        dtLizenzen.AcceptChanges()

        ' Global values come only from the first row even when several licenses are stored; the
        ' other rows only receive their computed columns.
        If dtLizenzen.Rows.Count > 0 Then

            drLizenz = dtLizenzen.Rows(0)

            If Not IsDBNull(drLizenz.Item("Name")) Then strSYSKunde = CStr(drLizenz.Item("Name"))
            If Not IsDBNull(drLizenz.Item("Ort")) Then strSYSOrt = CStr(drLizenz.Item("Ort"))
            If Not IsDBNull(drLizenz.Item("Lizenzkey")) Then strSYSLizenzkey = CStr(drLizenz.Item("Lizenzkey"))
            If Not IsDBNull(drLizenz.Item("Registrierung")) Then strSYSRegistrierkey = CStr(drLizenz.Item("Registrierung"))
            If Not IsDBNull(drLizenz.Item("Freischaltung")) Then strSYSFreischaltkey = CStr(drLizenz.Item("Freischaltung"))

            ' strWert1 holds the encrypted last-start time; if the decrypted text does not parse
            ' as exactly 14 characters in yyyyMMddHHmmss form, the exception is swallowed and
            ' datSYSLastStart keeps its reset value.
            If Not IsDBNull(drLizenz.Item("strWert1")) Then
                Dim strX As String
                strX = CStr(drLizenz.Item("strWert1"))

                If strX <> "" Then
                    strX = strClientInfoDecrypt(strX)
                    Try
                        ' A DateTimeFormatInfo built with New is culture-independent, so the parse
                        ' does not depend on the machine's regional settings.
                        Dim datLastStart As Date = Date.ParseExact(strX, "yyyyMMddHHmmss", New System.Globalization.DateTimeFormatInfo)
                        datSYSLastStart = datLastStart
                    Catch exp As Exception
                        Exit Try
                    End Try
                End If
            End If

            Dim aktLizenzGesamtDetail As LizenzDetail
            ' strSYSLizenzkeyZusatz is passed as it currently stands; this routine neither resets
            ' it nor reads it from the row, so it holds whatever an earlier call set.
            aktLizenzGesamtDetail = GetLizenzGesamtDetail(strSYSKunde, strSYSOrt, strSYSLizenzkey, strSYSRegistrierkey, strSYSFreischaltkey, strSYSLizenzkeyZusatz)

            ' The license counts as valid only when every nested condition holds in turn: no
            ' message from the check, its validity flag set, a Lizenzart of 1 to 4, intHDNrGesamt
            ' equal to this machine's ID, a last start present, product group 6, an end date later
            ' than now and a last start earlier than now.
            If aktLizenzGesamtDetail.strMeldung = "" Then

                If aktLizenzGesamtDetail.bolGueltig Then

                    If aktLizenzGesamtDetail.intLizenzart = 1 Or aktLizenzGesamtDetail.intLizenzart = 2 Or aktLizenzGesamtDetail.intLizenzart = 3 Or aktLizenzGesamtDetail.intLizenzart = 4 Then

                        ' Unlike MakeAuswertungLizenzenZusatz, the machine match is required here
                        ' for Lizenzart 3 and 4 as well.
                        If aktLizenzGesamtDetail.intHDNrGesamt = CLng(strSYSMachineID) Then

                            ' These globals are set as soon as the machine matches, even if the
                            ' date checks below fail and bolSYSLizenzGueltig stays False.
                            intSYSLizenzart = aktLizenzGesamtDetail.intLizenzart
                            intSYSIDProduktgruppe = aktLizenzGesamtDetail.intIDProduktgruppe
                            intSYSLizenznummer = aktLizenzGesamtDetail.intLizenznummer

                            datSYSGueltigAb = aktLizenzGesamtDetail.datGueltigAb
                            datSYSGueltigBis = aktLizenzGesamtDetail.datGueltigBis

                            If Not IsNothing(datSYSLastStart) Then
                                Dim datLastStart As Date
                                datLastStart = datSYSLastStart
                                ' Example: with an end date tomorrow and a last start one hour
                                ' ago, both comparisons pass; a stored last start later than the
                                ' current clock makes the second comparison fail and the license
                                ' stays invalid.
                                If intSYSIDProduktgruppe = 6 And Date.Compare(aktLizenzGesamtDetail.datGueltigBis, Now) > 0 And Date.Compare(datLastStart, Now) < 0 Then
                                    ' The read connection is closed here because both jumps below
                                    ' skip the close at the end; MakeLastStart opens its own write
                                    ' connection.
                                    myConn.Close()
                                    myConn.Dispose()

                                    ' Writes the current time as the new last start; the license
                                    ' is marked valid only if that write succeeds, so a failed
                                    ' write leaves bolSYSLizenzGueltig False.
                                    If MakeLastStart() = False Then
                                        GoTo endMakeStart
                                    End If

                                    bolSYSLizenzGueltig = True
                                    GoTo endMakeStart
                                End If
                            End If

                        End If

                    End If

                End If

            End If

        End If

        ' Reached on every path except a failed open and the valid-license branch, both of which
        ' have already disposed the connection.
        myConn.Close()
        myConn.Dispose()

endMakeStart:

        Return strFehler
    End Function

    ''' <summary>
    ''' Fills the computed columns of every row from that row's own key fields; of the module
    ''' globals it uses only strSYSMachineID, which must be set first. The table must already have
    ''' the columns added by the callers, and GueltigAb and GueltigBis are never set here, so they
    ''' stay DBNull.
    ''' </summary>
    Private Sub MakeAuswertungLizenzenZusatz(ByRef dtAkt As DataTable)

        Dim drLizenz As DataRow
        Dim aktLizenzGesamtDetail As LizenzDetail
        Dim bolSchulversion As Boolean

        For Each drLizenz In dtAkt.Rows

            ' Each row starts as Schulversion True with every other flag False, so a row that
            ' fails any check keeps exactly these values.
            drLizenz.Item("Schulversion") = True
            drLizenz.Item("PDFDrucken") = False
            drLizenz.Item("PDFSpeichern") = False
            drLizenz.Item("PDFTextKopieren") = False
            drLizenz.Item("Drucken") = False
            drLizenz.Item("Gueltig") = False

            bolSchulversion = False

            ' ToString turns null columns into empty strings, so null key fields reach the check
            ' as empty text instead of raising a cast error.
            aktLizenzGesamtDetail = GetLizenzGesamtDetail(drLizenz.Item("Name").ToString, drLizenz.Item("Ort").ToString, drLizenz.Item("Lizenzkey").ToString, drLizenz.Item("Registrierung").ToString, drLizenz.Item("Freischaltung").ToString, drLizenz.Item("LizenzkeyZusatz").ToString)

            If aktLizenzGesamtDetail.strMeldung = "" Then
                If aktLizenzGesamtDetail.bolGueltig Then
                    ' Lizenzart 1 and 2 need the machine match, while 3 and 4 are accepted on any
                    ' machine. Example: a valid Lizenzart 3 row gets Gueltig True and Schulversion
                    ' False; a valid Lizenzart 2 row from another machine keeps Gueltig False and
                    ' Schulversion True.
                    If aktLizenzGesamtDetail.intLizenzart = 1 Or aktLizenzGesamtDetail.intLizenzart = 2 Then
                        If aktLizenzGesamtDetail.intHDNrGesamt = CLng(strSYSMachineID) Then
                            ' The PDF and print flags are written False again in both branches, so
                            ' no license type sets them True here.
                            drLizenz.Item("PDFDrucken") = False
                            drLizenz.Item("PDFSpeichern") = False
                            drLizenz.Item("PDFTextKopieren") = False
                            drLizenz.Item("Drucken") = False
                            drLizenz.Item("Gueltig") = True
                        End If
                    ElseIf aktLizenzGesamtDetail.intLizenzart = 3 Or aktLizenzGesamtDetail.intLizenzart = 4 Then
                        drLizenz.Item("PDFDrucken") = False
                        drLizenz.Item("PDFSpeichern") = False
                        drLizenz.Item("PDFTextKopieren") = False
                        drLizenz.Item("Drucken") = False
                        drLizenz.Item("Gueltig") = True
                    End If
                    ' Schulversion is cleared for a valid Lizenzart 1 or 3 whether or not the
                    ' machine matched, so a Lizenzart 1 row from another machine ends with Gueltig
                    ' False and Schulversion False.
                    If aktLizenzGesamtDetail.intLizenzart = 1 Or aktLizenzGesamtDetail.intLizenzart = 3 Then
                        drLizenz.Item("Schulversion") = False
                    End If
                End If
            End If

        Next

        ' The caller accepts changes again afterwards; either call on its own leaves the table
        ' with no pending changes.
        dtAkt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Repeats the license part of MakeStart without the proxy part and without writing a new last
    ''' start; when all checks pass, bolSYSLizenzGueltig is set directly. The return value is 0 on
    ''' every path, a failed open included.
    ''' </summary>
    Public Function LizenzDatenlesen() As Short
        Dim strSQL As String
        Dim myCommand As OleDbCommand
        Dim myDataAdapter As OleDbDataAdapter
        Dim drLizenz As DataRow
        Dim iRueckgabe As Short

        iRueckgabe = 0  'Lesen der Daten nicht möglich feststellen
        'alles löschen und auf Anfangszustand setzen

        myConn = New OleDbConnection(strConnectionRead)

        Try
            myConn.Open()
        Catch exp As Exception
            myConn.Dispose()
            ' A failed open exits before the reset, so the previous globals stay in place.
            GoTo endLizenzDatenlesen
        End Try

        bolSYSLizenzGueltig = False
        strSYSKunde = ""
        strSYSOrt = ""
        strSYSLizenzkey = ""
        strSYSRegistrierkey = ""
        strSYSFreischaltkey = ""
        intSYSLizenznummer = 0
        intSYSLizenzart = 0
        intSYSIDProduktgruppe = 0
        strSYSIDLizenzen = ""
        datSYSGueltigAb = Nothing
        datSYSGueltigBis = Nothing
        datSYSLastStart = Nothing

        strSYSMachineID = GetMachineID()

        ' dtLizenzen must already exist because it is disposed first; dtProxy is not touched by
        ' this routine.
        dtLizenzen.Dispose()
        dtLizenzen = New DataTable

        strSQL = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung, LizenzkeyZusatz, FreischaltungAm, IDLizenztyp, IDLizenzart, IDINTProduktgruppe, strWert1, Aenderung"
        strSQL = strSQL & " FROM staLizenzen"
        strSQL = strSQL & " ORDER BY Lizenznummer"

        myCommand = New OleDbCommand(strSQL, myConn)

        Try
            myDataAdapter = New OleDbDataAdapter(myCommand)
            myDataAdapter.Fill(dtLizenzen)
            dtLizenzen.DefaultView.Sort = "Lizenznummer"
            myDataAdapter.Dispose()
            myCommand.Dispose()

            dtLizenzen.Columns.Add("Schulversion", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("PDFDrucken", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("PDFSpeichern", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("PDFTextKopieren", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("Drucken", Type.GetType("System.Boolean"))
            dtLizenzen.Columns.Add("GueltigAb", Type.GetType("System.DateTime"))
            ' This routine also adds GueltigBis, so its table has one column more than the one
            ' MakeStart builds.
            dtLizenzen.Columns.Add("GueltigBis", Type.GetType("System.DateTime"))
            dtLizenzen.Columns.Add("Gueltig", Type.GetType("System.Boolean"))
            MakeAuswertungLizenzenZusatz(dtLizenzen)

        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical)
        Finally
            myDataAdapter.Dispose()
            myCommand.Dispose()
        End Try

        dtLizenzen.AcceptChanges()

        If dtLizenzen.Rows.Count > 0 Then

            drLizenz = dtLizenzen.Rows(0)

            If Not IsDBNull(drLizenz.Item("Name")) Then strSYSKunde = CStr(drLizenz.Item("Name"))
            If Not IsDBNull(drLizenz.Item("Ort")) Then strSYSOrt = CStr(drLizenz.Item("Ort"))
            If Not IsDBNull(drLizenz.Item("Lizenzkey")) Then strSYSLizenzkey = CStr(drLizenz.Item("Lizenzkey"))
            If Not IsDBNull(drLizenz.Item("Registrierung")) Then strSYSRegistrierkey = CStr(drLizenz.Item("Registrierung"))
            If Not IsDBNull(drLizenz.Item("Freischaltung")) Then strSYSFreischaltkey = CStr(drLizenz.Item("Freischaltung"))

            ' Unlike MakeStart, LizenzkeyZusatz is read from the first row before the check uses
            ' it; a null column leaves the earlier global value in place because it is not reset
            ' above.
            If Not IsDBNull(drLizenz.Item("LizenzkeyZusatz")) Then strSYSLizenzkeyZusatz = CStr(drLizenz.Item("LizenzkeyZusatz"))

            If Not IsDBNull(drLizenz.Item("strWert1")) Then
                Dim strX As String
                strX = CStr(drLizenz.Item("strWert1"))

                If strX <> "" Then
                    strX = strClientInfoDecrypt(strX)
                    Try
                        Dim datLastStart As Date = Date.ParseExact(strX, "yyyyMMddHHmmss", New System.Globalization.DateTimeFormatInfo)
                        datSYSLastStart = datLastStart
                    Catch exp As Exception
                        Exit Try
                    End Try
                End If
            End If

            Dim aktLizenzGesamtDetail As LizenzDetail
            aktLizenzGesamtDetail = GetLizenzGesamtDetail(strSYSKunde, strSYSOrt, strSYSLizenzkey, strSYSRegistrierkey, strSYSFreischaltkey, strSYSLizenzkeyZusatz)

            If aktLizenzGesamtDetail.strMeldung = "" Then

                If aktLizenzGesamtDetail.bolGueltig Then

                    If aktLizenzGesamtDetail.intLizenzart = 1 Or aktLizenzGesamtDetail.intLizenzart = 2 Or aktLizenzGesamtDetail.intLizenzart = 3 Or aktLizenzGesamtDetail.intLizenzart = 4 Then

                        If aktLizenzGesamtDetail.intHDNrGesamt = CLng(strSYSMachineID) Then

                            intSYSLizenzart = aktLizenzGesamtDetail.intLizenzart
                            intSYSIDProduktgruppe = aktLizenzGesamtDetail.intIDProduktgruppe
                            intSYSLizenznummer = aktLizenzGesamtDetail.intLizenznummer

                            datSYSGueltigAb = aktLizenzGesamtDetail.datGueltigAb
                            datSYSGueltigBis = aktLizenzGesamtDetail.datGueltigBis

                            If Not IsNothing(datSYSLastStart) Then
                                Dim datLastStart As Date
                                datLastStart = datSYSLastStart
                                ' Same conditions as in MakeStart, but the connection stays open
                                ' here and is closed once at the end.
                                If intSYSIDProduktgruppe = 6 And Date.Compare(aktLizenzGesamtDetail.datGueltigBis, Now) > 0 And Date.Compare(datLastStart, Now) < 0 Then
                                    bolSYSLizenzGueltig = True
                                End If
                            End If

                        End If

                    End If

                End If

            End If

        End If

        myConn.Close()
        myConn.Dispose()
endLizenzDatenlesen:

        Return iRueckgabe
    End Function

    ''' <summary>
    ''' Reloads only the proxy globals from the first vgProxy row; a failed open returns before they
    ''' are cleared, so the old values remain.
    ''' </summary>
    Public Sub ProxyDatenlesen()
        Dim strSQL As String
        Dim myCommand As OleDbCommand
        Dim myDataAdapter As OleDbDataAdapter
        Dim drLizenz As DataRow

        myConn = New OleDbConnection(strConnectionRead)

        Try
            myConn.Open()
        Catch exp As Exception
            myConn.Dispose()
            Exit Sub
        End Try

        strSYSProxyServer = ""
        strSYSProxyUser = ""
        strSYSProxyPassword = ""
        strSYSProxyDomain = ""
        strSYSProxyAuthType = 0

        ' dtProxy must already exist because it is disposed before being replaced.
        dtProxy.Dispose()

        dtProxy = New DataTable

        strSQL = "SELECT IDProxy, ProxyServer, ProxyUser, ProxyPassword, ProxyDomain, ProxyAuthType"
        strSQL = strSQL & " FROM vgProxy"
        myCommand = New OleDbCommand(strSQL, myConn)
        Try
            myDataAdapter = New OleDbDataAdapter(myCommand)
            myDataAdapter.Fill(dtProxy)
            myDataAdapter.Dispose()
            myCommand.Dispose()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical)
        Finally
            myDataAdapter.Dispose()
            myCommand.Dispose()
        End Try

        If dtProxy.Rows.Count > 0 Then

            drLizenz = dtProxy.Rows(0)

            If Not IsDBNull(drLizenz.Item("ProxyServer")) Then strSYSProxyServer = CStr(drLizenz.Item("ProxyServer"))
            If Not IsDBNull(drLizenz.Item("ProxyUser")) Then strSYSProxyUser = CStr(drLizenz.Item("ProxyUser"))
            If Not IsDBNull(drLizenz.Item("ProxyPassword")) Then strSYSProxyPassword = CStr(drLizenz.Item("ProxyPassword"))
            If strSYSProxyPassword <> "" Then
                strSYSProxyPassword = strDecrypt(strSYSProxyPassword)
            End If
            If Not IsDBNull(drLizenz.Item("ProxyDomain")) Then strSYSProxyDomain = CStr(drLizenz.Item("ProxyDomain"))
            If Not IsDBNull(drLizenz.Item("ProxyAuthType")) Then strSYSProxyAuthType = CShort(drLizenz.Item("ProxyAuthType"))

        End If

        myConn.Close()
        myConn.Dispose()

    End Sub

#End Region

#Region "Schreiben"

    ''' <summary>
    ''' Stores one license: it finds the row whose Lizenzkey equals the key in
    ''' aktLizenzGesamtDetail, updates it or adds a new one, and writes it back. Returns True only
    ''' when both the read and the update complete; each failure is reported by message box and
    ''' returns False.
    ''' </summary>
    Public Function LizenzDatenschreiben(ByVal strKunde As String, ByVal strOrt As String,
                                         ByVal aktLizenzGesamtDetail As LizenzDetail) As Boolean

        'ergebnis
        Dim bolOK As Boolean = False

        'tabelle
        Dim tabLizenzen As DataTable = New DataTable

        'verbindung
        Dim myConnWrite As OleDbConnection = New OleDbConnection(strConnectionWrite)
        Dim mySqlCB As OleDbCommandBuilder
        Dim mySQLCmd As OleDbCommand
        Dim myDataadapter As OleDbDataAdapter

        'datensätze
        Dim drNew As DataRow

        Dim drsGef() As DataRow
        Dim strSQL As String

        Dim exErr As Exception

        ' The table is filled and the connection closed before any change, so the rows are edited
        ' disconnected and the connection is reopened only for the update.
        Try
            myConnWrite.Open()
            tabLizenzen.Dispose()
            tabLizenzen = New DataTable

            strSQL = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung, LizenzkeyZusatz, FreischaltungAm, IDLizenztyp, IDLizenzart, IDINTProduktgruppe, strWert1"
            strSQL = strSQL & " FROM staLizenzen"
            mySQLCmd = New OleDbCommand(strSQL, myConnWrite)

            myDataadapter = New OleDbDataAdapter(mySQLCmd)
            myDataadapter.Fill(tabLizenzen)
            myDataadapter.Dispose()
            mySQLCmd.Dispose()

            myConnWrite.Close()

        Catch exErr
            MsgBox(exErr.Message, MsgBoxStyle.Critical)
            If myDataadapter IsNot Nothing Then myDataadapter.Dispose()
            If mySQLCmd IsNot Nothing Then mySQLCmd.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()
            GoTo endLizenzDatenSchreiben
        Finally

        End Try

        ' The key is placed inside single quotes in a DataTable filter expression; if several rows
        ' share the key, only the first one found is changed.
        drsGef = tabLizenzen.Select("Lizenzkey='" & aktLizenzGesamtDetail.Lizenzkey & "'", "")

        If drsGef.Length > 0 Then
            drNew = drsGef(0)
        Else
            ' A new row gets a GUID string as IDLizenzen, the current time as FreischaltungAm and
            ' an encrypted current timestamp in strWert1, so a license stored for the first time
            ' already has a last start.
            drNew = tabLizenzen.NewRow

            drNew.Item("IDLizenzen") = Guid.NewGuid.ToString()
            drNew.Item("FreischaltungAm") = Now
            drNew.Item("strWert1") = strClientInfoEncrypt(Now.ToString("yyyyMMddHHmmss"))

            tabLizenzen.Rows.Add(drNew)
        End If

        ' These fields are overwritten on both new and existing rows; on an existing row
        ' IDLizenztyp, FreischaltungAm and strWert1 keep their stored values.
        drNew.Item("Lizenznummer") = aktLizenzGesamtDetail.intLizenznummer
        drNew.Item("Name") = strKunde
        drNew.Item("Ort") = strOrt
        drNew.Item("Lizenzkey") = aktLizenzGesamtDetail.Lizenzkey
        drNew.Item("Registrierung") = aktLizenzGesamtDetail.Registrierkey
        drNew.Item("Freischaltung") = aktLizenzGesamtDetail.Freischaltkey
        drNew.Item("LizenzkeyZusatz") = aktLizenzGesamtDetail.LizenzkeyZusatz

        drNew.Item("IDLizenzart") = aktLizenzGesamtDetail.intLizenzart
        drNew.Item("IDINTProduktgruppe") = aktLizenzGesamtDetail.intIDProduktgruppe

        Try
            myConnWrite.Open()

            strSQL = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung, LizenzkeyZusatz, FreischaltungAm, IDLizenztyp, IDLizenzart, IDINTProduktgruppe, strWert1"
            strSQL = strSQL & " FROM staLizenzen"

            ' The adapter is rebuilt from the same column list so the command builder generates
            ' INSERT and UPDATE statements that match the filled table; generating the UPDATE
            ' requires the query to return a primary key or unique column.
            myDataadapter = New OleDbDataAdapter(strSQL, myConnWrite)
            mySqlCB = New OleDbCommandBuilder(myDataadapter)

            myDataadapter.InsertCommand = mySqlCB.GetInsertCommand
            myDataadapter.UpdateCommand = mySqlCB.GetUpdateCommand
            ' Update sends only rows whose state is Added or Modified, so the other loaded rows
            ' cause no writes.
            myDataadapter.Update(tabLizenzen)
            tabLizenzen.AcceptChanges()

            myConnWrite.Close()

        Catch exErr
            If mySqlCB IsNot Nothing Then mySqlCB.Dispose()
            If myDataadapter IsNot Nothing Then myDataadapter.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()

            MsgBox(exErr.Message, MsgBoxStyle.Critical)

            GoTo endLizenzDatenSchreiben

        Finally

        End Try

        ' On success the connection is disposed here; each error branch disposes it itself before
        ' jumping to the end.
        myConnWrite.Dispose()

        bolOK = True

endLizenzDatenSchreiben:

        LizenzDatenschreiben = bolOK

    End Function

    ''' <summary>
    ''' Deletes every row of staLizenzen by loading two columns, marking each loaded row Deleted and
    ''' sending the deletions through Update. With an empty table nothing is deleted and the result
    ''' is still True.
    ''' </summary>
    Public Function LizenzLoeschen() As Boolean

        'ergebnis
        Dim bolOK As Boolean = False

        'tabelle
        Dim tabLizenzen As DataTable = New DataTable

        'verbindung
        Dim myConnWrite As OleDbConnection = New OleDbConnection(strConnectionWrite)
        Dim mySqlCB As OleDbCommandBuilder
        Dim mySQLCmd As OleDbCommand
        Dim myDataadapter As OleDbDataAdapter

        'datensätze
        Dim drAkt As DataRow
        Dim strSQL As String

        Dim exErr As Exception

        Try
            myConnWrite.Open()
            tabLizenzen.Dispose()
            tabLizenzen = New DataTable

            strSQL = "SELECT IDLizenzen, Lizenznummer"
            strSQL = strSQL & " FROM staLizenzen"
            mySQLCmd = New OleDbCommand(strSQL, myConnWrite)

            myDataadapter = New OleDbDataAdapter(mySQLCmd)
            myDataadapter.Fill(tabLizenzen)
            myDataadapter.Dispose()
            mySQLCmd.Dispose()

            myConnWrite.Close()

        Catch exErr
            MsgBox(exErr.Message, MsgBoxStyle.Critical)
            If myDataadapter IsNot Nothing Then myDataadapter.Dispose()
            If mySQLCmd IsNot Nothing Then mySQLCmd.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()
            GoTo endLizenzLoeschen
        Finally

        End Try

        ' Delete on a freshly loaded row only marks it Deleted without removing it from Rows, so
        ' the For Each can run over the collection it changes.
        For Each drAkt In tabLizenzen.Rows
            drAkt.Delete()
        Next

        Try
            myConnWrite.Open()

            strSQL = "SELECT IDLizenzen, Lizenznummer"
            strSQL = strSQL & " FROM staLizenzen"

            myDataadapter = New OleDbDataAdapter(strSQL, myConnWrite)
            mySqlCB = New OleDbCommandBuilder(myDataadapter)

            ' Only INSERT and UPDATE are assigned here; the DELETE statements come from the
            ' command builder, which supplies any missing command for the adapter it is attached
            ' to.
            myDataadapter.InsertCommand = mySqlCB.GetInsertCommand
            myDataadapter.UpdateCommand = mySqlCB.GetUpdateCommand
            myDataadapter.Update(tabLizenzen)
            tabLizenzen.AcceptChanges()

            myConnWrite.Close()

        Catch exErr
            If mySqlCB IsNot Nothing Then mySqlCB.Dispose()
            If myDataadapter IsNot Nothing Then myDataadapter.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()

            MsgBox(exErr.Message, MsgBoxStyle.Critical)

            GoTo endLizenzLoeschen

        Finally

        End Try

        myConnWrite.Dispose()

        bolOK = True

endLizenzLoeschen:

        LizenzLoeschen = bolOK

    End Function

    ''' <summary>
    ''' Stamps the current time, formatted yyyyMMddHHmmss and encrypted, into strWert1 of every
    ''' license row, so the last start read by MakeStart and LizenzDatenlesen moves forward. Returns
    ''' True when the write completes, also when the table has no rows and nothing is written.
    ''' </summary>
    Public Function MakeLastStart() As Boolean

        'ergebnis
        Dim bolOK As Boolean = False

        'tabelle
        Dim tabLizenzen As DataTable = New DataTable

        'verbindung
        Dim myConnWrite As OleDbConnection = New OleDbConnection(strConnectionWrite)
        Dim mySqlCB As OleDbCommandBuilder
        Dim mySQLCmd As OleDbCommand
        Dim myDataadapter As OleDbDataAdapter

        'datensätze
        Dim drAkt As DataRow
        Dim strSQL As String

        Dim exErr As Exception

        Try
            myConnWrite.Open()
            tabLizenzen.Dispose()
            tabLizenzen = New DataTable

            strSQL = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung, LizenzkeyZusatz, FreischaltungAm, IDLizenztyp, IDLizenzart, IDINTProduktgruppe, strWert1"
            strSQL = strSQL & " FROM staLizenzen"
            mySQLCmd = New OleDbCommand(strSQL, myConnWrite)

            myDataadapter = New OleDbDataAdapter(mySQLCmd)
            myDataadapter.Fill(tabLizenzen)
            myDataadapter.Dispose()
            mySQLCmd.Dispose()

            myConnWrite.Close()

        Catch exErr
            MsgBox(exErr.Message, MsgBoxStyle.Critical)
            myDataadapter.Dispose()
            mySQLCmd.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()
            GoTo endMakeLastStart
        Finally

        End Try

        Dim datAkt As DateTime
        Dim strLastStart As String
        datAkt = Now
        ' One encrypted value is computed before the loop, so all rows receive exactly the same
        ' timestamp.
        strLastStart = strClientInfoEncrypt(datAkt.ToString("yyyyMMddHHmmss"))

        For Each drAkt In tabLizenzen.Rows
            drAkt.Item("strWert1") = strLastStart
        Next

        Try
            myConnWrite.Open()

            strSQL = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung, LizenzkeyZusatz, FreischaltungAm, IDLizenztyp, IDLizenzart, IDINTProduktgruppe, strWert1"
            strSQL = strSQL & " FROM staLizenzen"

            myDataadapter = New OleDbDataAdapter(strSQL, myConnWrite)
            mySqlCB = New OleDbCommandBuilder(myDataadapter)

            myDataadapter.InsertCommand = mySqlCB.GetInsertCommand
            myDataadapter.UpdateCommand = mySqlCB.GetUpdateCommand
            myDataadapter.Update(tabLizenzen)
            tabLizenzen.AcceptChanges()

            myConnWrite.Close()

        Catch exErr
            mySqlCB.Dispose()
            myDataadapter.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()

            MsgBox(exErr.Message, MsgBoxStyle.Critical)

            GoTo endMakeLastStart

        Finally

        End Try

        myConnWrite.Dispose()

        bolOK = True

endMakeLastStart:

        MakeLastStart = bolOK

    End Function

    ''' <summary>
    ''' Appends one entry to proDruck holding a new GUID and the encrypted current timestamp; the
    ''' existing rows are loaded only to give the table its schema and are not changed.
    ''' </summary>
    Public Function MakeDruck() As Boolean

        'ergebnis
        Dim bolOK As Boolean = False

        'tabelle
        Dim tabDruck As DataTable = New DataTable

        'verbindung
        Dim myConnWrite As OleDbConnection = New OleDbConnection(strConnectionWrite)
        Dim mySqlCB As OleDbCommandBuilder
        Dim mySQLCmd As OleDbCommand
        Dim myDataadapter As OleDbDataAdapter

        'datensätze
        Dim drDruck As DataRow
        Dim strSQL As String

        Dim exErr As Exception

        Try
            myConnWrite.Open()
            tabDruck.Dispose()
            tabDruck = New DataTable

            strSQL = "SELECT IDDruckProt, Prot"
            strSQL = strSQL & " FROM proDruck"
            mySQLCmd = New OleDbCommand(strSQL, myConnWrite)

            myDataadapter = New OleDbDataAdapter(mySQLCmd)
            myDataadapter.Fill(tabDruck)
            myDataadapter.Dispose()
            mySQLCmd.Dispose()

            myConnWrite.Close()

        Catch exErr
            MsgBox(exErr.Message, MsgBoxStyle.Critical)
            myDataadapter.Dispose()
            mySQLCmd.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()
            GoTo endMakeDruck
        Finally

        End Try

        Dim strDruck As String

        ' Same format and encryption as the strWert1 last-start value, so each entry records the
        ' time it was written.
        strDruck = Now.ToString("yyyyMMddHHmmss")
        strDruck = strClientInfoEncrypt(strDruck)

        drDruck = tabDruck.NewRow

        drDruck.Item("IDDruckProt") = Guid.NewGuid.ToString()
        drDruck.Item("Prot") = strDruck

        tabDruck.Rows.Add(drDruck)

        Try
            myConnWrite.Open()

            strSQL = "SELECT IDDruckProt, Prot"
            strSQL = strSQL & " FROM proDruck"

            myDataadapter = New OleDbDataAdapter(strSQL, myConnWrite)
            mySqlCB = New OleDbCommandBuilder(myDataadapter)

            myDataadapter.InsertCommand = mySqlCB.GetInsertCommand
            myDataadapter.UpdateCommand = mySqlCB.GetUpdateCommand
            ' Only the added row is inserted; the loaded rows are unchanged and produce no
            ' statements.
            myDataadapter.Update(tabDruck)
            tabDruck.AcceptChanges()

            myConnWrite.Close()

        Catch exErr
            mySqlCB.Dispose()
            myDataadapter.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()

            MsgBox(exErr.Message, MsgBoxStyle.Critical)

            GoTo endMakeDruck

        Finally

        End Try

        myConnWrite.Dispose()

        bolOK = True

endMakeDruck:

        MakeDruck = bolOK

    End Function

    ''' <summary>
    ''' Reports the stored print entries to the web service and returns the service's bolInOrdnung
    ''' flag; it returns False when the count query or the service call fails.
    ''' </summary>
    Public Function MakeDruckMeldung() As Boolean

        'ergebnis
        Dim bolOK As Boolean = False

        Dim datPruefung As DataSet

        'verbindung
        Dim mySQLCmd As OleDbCommand
        Dim myDataadapter As OleDbDataAdapter

        'datensätze
        Dim strSQL As String

        'anzahl
        Dim lngAnzahl As Long

        'initialisieren
        MakeStart()

        ' MakeStart has just refreshed the customer, place, machine ID and key globals that are
        ' passed to the service; its result is ignored, so this routine continues even after a
        ' failed connection there.
        datPruefung = New DataSet
        lngAnzahl = 0

        Dim myConnWrite As OleDbConnection = New OleDbConnection(strConnectionWrite)

        Try
            myConnWrite.Open()
            ' The named table receives the proDruck rows and stays in the dataset, so the service
            ' receives these rows along with the summary table.
            datPruefung.Tables.Add("ABSDruckDetail")

            strSQL = "SELECT IDDruckProt, Prot"
            strSQL = strSQL & " FROM proDruck"
            mySQLCmd = New OleDbCommand(strSQL, myConnWrite)

            myDataadapter = New OleDbDataAdapter(mySQLCmd)
            myDataadapter.Fill(datPruefung, "ABSDruckDetail")
            myDataadapter.Dispose()
            mySQLCmd.Dispose()

            myConnWrite.Close()

            ' The row count becomes the ABSDruckAnzahl value in the summary table.
            lngAnzahl = datPruefung.Tables("ABSDruckDetail").Rows.Count

        Catch exErr As Exception
            MsgBox(exErr.Message, MsgBoxStyle.Critical)
            myDataadapter.Dispose()
            mySQLCmd.Dispose()
            myConnWrite.Close()
            myConnWrite.Dispose()
            GoTo endMakeDruckMeldung
        Finally

        End Try

        myConnWrite.Dispose()

        Dim objService As RENBEDORServer.RENBEDORService
        Dim strMessage As String

        Dim objResult As RENBEDORServer.UpdateWebBegin

        objService = New RENBEDORServer.RENBEDORService

        strMessage = ""

        Try

            Dim drNew As DataRow

            ' The summary table holds name and value pairs; MakeOperatingSystemInformation
            ' receives it before the count row is added, and both the name and the value of that
            ' row are encrypted with strClientInfoEncrypt.
            datPruefung.Tables.Add("ABSDruck")
            datPruefung.Tables("ABSDruck").Columns.Add("Name", Type.GetType("System.String"))
            datPruefung.Tables("ABSDruck").Columns.Add("Inhalt", Type.GetType("System.String"))

            MakeOperatingSystemInformation(datPruefung.Tables("ABSDruck"))

            drNew = datPruefung.Tables("ABSDruck").NewRow
            drNew.BeginEdit()
            drNew.Item("Name") = strClientInfoEncrypt("ABSDruckAnzahl")
            drNew.Item("Inhalt") = strClientInfoEncrypt(CStr(lngAnzahl))
            drNew.EndEdit()

            datPruefung.Tables("ABSDruck").Rows.Add(drNew)

            ' The call passes the license globals set by MakeStart and the whole dataset, both
            ' tables included.
            objResult = objService.AppABSDruckMeldung(strSYSKunde, strSYSOrt, strSYSMachineID, strSYSLizenzkey, strSYSRegistrierkey, strSYSFreischaltkey, datPruefung)

            datPruefung.Dispose()

            bolOK = objResult.bolInOrdnung

        Catch exp As Exception
            ' Service errors are shown in a message box and leave bolOK False; the Finally
            ' disposes the service proxy on both outcomes.
            System.Windows.Forms.MessageBox.Show("Es ist ein Fehler aufgetreten: " & vbNewLine & vbNewLine & exp.Message, "RENBEDOR Lizenz", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
            GoTo endMakeDruckMeldung
        Finally
            objService.Dispose()
        End Try

endMakeDruckMeldung:

        MakeDruckMeldung = bolOK

    End Function

#End Region

End Module
