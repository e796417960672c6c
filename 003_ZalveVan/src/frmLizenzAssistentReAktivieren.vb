''' <summary>
''' Lists the licences stored in staLizenzen, checks each one locally against this machine and, when
''' any is not valid, lets the user request reactivation from a web service and writes the returned
''' data back. Load only arms a timer. Its first tick runs MakeLizenzListe, which fills the shared
''' table dtLocalUpdateLizenzenListe with computed columns for masked key, message, end date and
''' validity, binds it to dgLizenzen and chooses which buttons are shown. Reaktivieren runs
''' MakeReAktivieren over the same rows: it passes each row to RENBEDORService.ReAktivateLicense,
''' rechecks the answer with GetLizenzGesamtDetail and saves valid results through Datenschreiben,
''' which sets bolLizenzGeschrieben. The caller learns the outcome through aktLizenzPur.Status:
''' "ReAktiviert" when Weiter is pressed after a completed write, otherwise "Close", which
''' FormClosing also fills in while Status is still empty.
''' </summary>
Public Class frmLizenzAssistentReAktivieren

    Public WithEvents EAR As New EmbeddedAssemblyResolverClass
    Public bolStart As Boolean
    ''' <summary>
    ''' Result object shared with the caller. It must be assigned before the form is shown, because
    ''' closing the form and the Abbruch and Weiter buttons write its Status, and Weiter also
    ''' overwrites Name, Ort, Lizenzkey and Lizenzart.
    ''' </summary>
    Public aktLizenzPur As clsLizenzPur

    Dim bolAufbau As Boolean
    Dim bolFirstTime As Boolean = True
    ''' <summary>
    ''' Holds every staLizenzen row plus the computed display columns. MakeLizenzListe and
    ''' MakeReAktivieren both walk and edit it, and the grid is bound to its DefaultView. It is used
    ''' only for display and is never saved; Datenschreiben loads its own copy of the table for the
    ''' database update.
    ''' </summary>
    Dim dtLocalUpdateLizenzenListe As New DataTable
    Dim strLocalIDLizenz As String
    Dim bolPfadSelbstErzeugt As Boolean = False
    ''' <summary>
    ''' Becomes True as soon as any listed licence is judged not valid. MakeLizenzListe uses it to
    ''' choose between showing Weiter alone and showing Reaktivieren, Proxy and Abbruch.
    ''' </summary>
    Dim bolReaktivierungMoeglich As Boolean = False
    ''' <summary>
    ''' Set only by Datenschreiben, once its adapter update has gone through. Weiter turns it into
    ''' Status "ReAktiviert", so the caller knows that the database changed.
    ''' </summary>
    Dim bolLizenzGeschrieben As Boolean = False

    ''' <summary>
    ''' Sets the form icon from the resources after the designer has built the controls.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Icon = My.Resources.RENBEDORIcon
    End Sub

    ''' <summary>
    ''' The loading work runs on the first tick rather than in Load, so the form can appear before
    ''' the database is queried. bolFirstTime and stopping the timer make sure the list is built
    ''' only once, even if another tick is already queued.
    ''' </summary>
    Private Sub timStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStart.Tick
        If bolFirstTime = True Then
            bolFirstTime = False
            timStart.Stop()
            timStart.Enabled = False
            ' Layout is suspended while the list, grid and buttons change. It is resumed after the
            ' Try, so it is also resumed when an exception has been swallowed.
            SuspendLayout()
            Try
                MakeLizenzListe()
                ' If MakeLizenzListe returned early, because the connection string was empty or
                ' the open failed, it made no button visible. When all four buttons are hidden,
                ' Abbruch is shown so the user still has a way to leave.
                If butTab1Weiter.Visible = False And butTab1Reaktivieren.Visible = False And butTab1Proxy.Visible = False And butTab1Abbruch.Visible = False Then
                    butTab1Abbruch.Visible = True
                End If
                tabGesamt.Tabs("Lizenzkey").Visible = True
                tabGesamt.Tabs("Lizenzkey").Enabled = True
                butTab1Abbruch.Select()
                ' Clears the active row, the active cell and all selections so that no licence
                ' appears chosen after binding. Focus stays on Abbruch.
                dgLizenzen.ActiveRow = Nothing
                dgLizenzen.ActiveCell = Nothing
                dgLizenzen.Selected.Rows.Clear()
                dgLizenzen.Selected.Cells.Clear()
                dgLizenzen.Selected.Columns.Clear()
            Catch ex As Exception

            End Try
            ResumeLayout()
        End If
    End Sub

    Private Sub frmLizenzAssistentReAktivieren_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only starts the timer; the loading happens in timStart_Tick.
        timStart.Enabled = True
        timStart.Start()
    End Sub

    Private Sub frmLizenzAssistentReAktivieren_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close path that has not set a status, such as the window's close box, reports "Close".
        ' A status already set by Abbruch or Weiter is kept.
        If aktLizenzPur.Status = "" Then
            aktLizenzPur.Status = "Close"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the licence list from staLizenzen, judges each row for this machine, binds the
    ''' result to dgLizenzen and decides which buttons appear. When strConnectionRead is empty or
    ''' the connection cannot be opened, the method returns before any of this, and the grid and
    ''' buttons stay as they were.
    ''' </summary>
    Sub MakeLizenzListe()

        If strConnectionRead = "" Then
            Exit Sub
        End If

        Dim aktConnection As New System.Data.OleDb.OleDbConnection(strConnectionRead)

        Try
            aktConnection.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
            aktConnection.Dispose()
            Exit Sub
        End Try

        ' The table is replaced on each call, so repeated loads neither pile up rows nor try to
        ' add the computed columns twice.
        dtLocalUpdateLizenzenListe.Dispose()
        dtLocalUpdateLizenzenListe = New DataTable
        ' hier die produktgruppen  und eigenschaften in ein dataset füllen
        Dim dtLokalStaPermissions As New DataTable

        Dim strCommand As String
        Dim aktCommand As System.Data.OleDb.OleDbCommand
        Dim aktDataAdapter As System.Data.OleDb.OleDbDataAdapter
        Try
            ' The SQL sorts by IDLizenzen, but the grid shows the DefaultView, which is sorted by
            ' product group first and then by ID.
            strCommand = "SELECT staLizenzen.IDLizenzen, staLizenzen.IDINTProduktgruppe, staLizenzen.Registrierung, staLizenzen.Freischaltung, staLizenzen.Name, staLizenzen.Ort, staLizenzen.Lizenzkey"
            strCommand += " FROM staLizenzen"
            strCommand += " ORDER BY staLizenzen.IDLizenzen"
            aktCommand = New System.Data.OleDb.OleDbCommand(strCommand, aktConnection)
            aktDataAdapter = New System.Data.OleDb.OleDbDataAdapter(aktCommand)
            aktDataAdapter.Fill(dtLocalUpdateLizenzenListe)
            ' These columns exist only in memory: the masked key, the status text, the end date as
            ' text and the validity flag.
            dtLocalUpdateLizenzenListe.Columns.Add("LizenzkeyDecr", Type.GetType("System.String"))
            dtLocalUpdateLizenzenListe.Columns.Add("Meldung", Type.GetType("System.String"))
            dtLocalUpdateLizenzenListe.Columns.Add("GueltigBis", Type.GetType("System.String"))
            dtLocalUpdateLizenzenListe.Columns.Add("Gueltig", Type.GetType("System.Boolean"))
            dtLocalUpdateLizenzenListe.DefaultView.Sort = "IDINTProduktgruppe, IDLizenzen"
            dtLocalUpdateLizenzenListe.DefaultView.ApplyDefaultSort = True
            ' The fixed column order puts the stored fields first and the computed ones last.
            ' dgLizenzen_InitializeLayout applies the same order again when the grid binds.
            dtLocalUpdateLizenzenListe.Columns("IDLizenzen").SetOrdinal(0)
            dtLocalUpdateLizenzenListe.Columns("IDINTProduktgruppe").SetOrdinal(1)
            dtLocalUpdateLizenzenListe.Columns("Lizenzkey").SetOrdinal(2)
            dtLocalUpdateLizenzenListe.Columns("Registrierung").SetOrdinal(3)
            dtLocalUpdateLizenzenListe.Columns("Freischaltung").SetOrdinal(4)
            dtLocalUpdateLizenzenListe.Columns("Name").SetOrdinal(5)
            dtLocalUpdateLizenzenListe.Columns("Ort").SetOrdinal(6)
            dtLocalUpdateLizenzenListe.Columns("Gueltig").SetOrdinal(7)
            dtLocalUpdateLizenzenListe.Columns("LizenzkeyDecr").SetOrdinal(8)
            dtLocalUpdateLizenzenListe.Columns("GueltigBis").SetOrdinal(9)
            dtLocalUpdateLizenzenListe.Columns("Meldung").SetOrdinal(10)
            ' Marks the freshly filled rows as unchanged before the evaluation loop edits them.
            dtLocalUpdateLizenzenListe.AcceptChanges()
            aktDataAdapter.Dispose()
            aktCommand.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            aktDataAdapter.Dispose()
            aktCommand.Dispose()
        End Try

        Try
            ' For each row, DBNull fields become empty strings. The five values go to
            ' GetLizenzGesamtDetail with an empty key suffix, and its result decides Meldung,
            ' GueltigBis and Gueltig. An exception in any row, for example CLng failing on a
            ' non-numeric strSYSMachineID, ends the loop and skips the grid binding below.
            For Each aktRow As DataRow In dtLocalUpdateLizenzenListe.Rows
                Dim aktLizenzGesamtDetail As LizenzDetail
                aktRow.BeginEdit()
                aktRow("Meldung") = ""
                aktRow("GueltigBis") = ""
                Dim bolLizenzGueltig As Boolean = False
                Dim strName As String = ""
                Dim strOrt As String = ""
                Dim strLizenzkey As String = ""
                Dim strRegistrierkey As String = ""
                Dim strFreischaltkey As String = ""
                Dim strLizenzkeyZusatz As String = ""

                If IsDBNull(aktRow("Name")) = False Then
                    strName = aktRow("Name")
                End If
                If IsDBNull(aktRow("Ort")) = False Then
                    strOrt = aktRow("Ort")
                End If
                If IsDBNull(aktRow("Lizenzkey")) = False Then
                    strLizenzkey = aktRow("Lizenzkey")
                    ' LizenzkeyDecr is filled only when a key is stored; rows without a key keep
                    ' DBNull in that column.
                    aktRow("LizenzkeyDecr") = MakeLizenzAnzeigeMask(strLizenzkey)
                End If
                If IsDBNull(aktRow("Registrierung")) = False Then
                    strRegistrierkey = aktRow("Registrierung")
                End If
                If IsDBNull(aktRow("Freischaltung")) = False Then
                    strFreischaltkey = aktRow("Freischaltung")
                End If
                aktLizenzGesamtDetail = GetLizenzGesamtDetail(strName, strOrt, strLizenzkey, strRegistrierkey, strFreischaltkey, strLizenzkeyZusatz)
                If aktLizenzGesamtDetail.strMeldung = "" Then
                    If aktLizenzGesamtDetail.bolGueltig = True Then
                        ' Lizenzart überprüfen
                        Select Case aktLizenzGesamtDetail.intLizenzart
                            ' Types 1 and 2 count as valid only when intHDNrGesamt equals the
                            ' numeric strSYSMachineID and the shifted end date has not yet passed.
                            Case 1, 2
                                ' Vollversion, Vollversion 30 Tage Verlängerung
                                ' HDNR überprüfen
                                If aktLizenzGesamtDetail.intHDNrGesamt = CLng(strSYSMachineID) Then
                                    ' Zugriff bis überpürfen
                                    Dim datAbweichung As Date = CDate(aktLizenzGesamtDetail.datGueltigBis.AddDays(-1))
                                    ' The end date is moved back one day and compared with Now,
                                    ' time of day included. If datGueltigBis is 00:00 of day D,
                                    ' the row reads "gültig" until 00:00 of day D-1 and
                                    ' "abgelaufen" from then on, and day D-1 is what the "bis"
                                    ' column shows.
                                    If datAbweichung >= Now() Then
                                        bolLizenzGueltig = True
                                        aktRow("Meldung") = "gültig"
                                    Else
                                        bolLizenzGueltig = False
                                        aktRow("Meldung") = "abgelaufen"
                                    End If
                                    aktRow("GueltigBis") = datAbweichung.ToShortDateString
                                Else
                                    bolLizenzGueltig = False
                                    aktRow("Meldung") = "ungültige Gerätenummer"
                                End If
                            ' Types 5 and 6 on the matching machine count as valid but are shown
                            ' as "nicht verlängerbar" with an empty end date. On another machine
                            ' they get the device-number message.
                            Case 5, 6
                                ' Verlängerung, Aboverlängerung
                                ' HDNR überprüfen
                                If aktLizenzGesamtDetail.intHDNrGesamt = CLng(strSYSMachineID) Then
                                    bolLizenzGueltig = True
                                    aktRow("Meldung") = "nicht verlängerbar"
                                Else
                                    bolLizenzGueltig = False
                                    aktRow("Meldung") = "ungültige Gerätenummer"
                                    aktRow("GueltigBis") = ""
                                End If
                            ' Any other licence type is treated as not valid, and that alone is
                            ' enough to offer reactivation.
                            Case Else
                                bolLizenzGueltig = False
                                aktRow("Meldung") = "ungültige Lizenzart"
                        End Select
                    Else
                        bolLizenzGueltig = False
                        aktRow("Meldung") = "ungültig"
                    End If
                Else
                    ' A non-empty strMeldung from GetLizenzGesamtDetail is shown as it is and
                    ' leaves Gueltig False; the licence type is not examined.
                    aktRow("Meldung") = aktLizenzGesamtDetail.strMeldung
                End If
                aktRow("Gueltig") = bolLizenzGueltig
                aktRow.EndEdit()
                ' A single row that is not valid is enough to offer reactivation for the whole
                ' list.
                If bolLizenzGueltig = False Then
                    bolReaktivierungMoeglich = True
                End If
            Next

            ' Accepts the evaluation edits so the rows are in the unchanged state when bound. The
            ' table is never saved, so this only resets the row states.
            dtLocalUpdateLizenzenListe.AcceptChanges()
            ' Binding to the DefaultView keeps the product-group sort and raises
            ' dgLizenzen_InitializeLayout, which hides the raw columns.
            dgLizenzen.DataSource = dtLocalUpdateLizenzenListe.DefaultView

            ' Band settings applied after binding: columns can be resized but not moved, swapped
            ' or grouped, and clicking a header does not select columns.
            With dgLizenzen.DisplayLayout.Bands(0)
                .Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
                .Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
                .Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
                .Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
                .Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
                .Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
            End With

            dgLizenzenMakeFormat()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The connection is closed here in every case, including after an exception in the loop
        ' was caught.
        aktConnection.Close()
        aktConnection.Dispose()

        ' When no licence is invalid, only Weiter is shown, moved up into Reaktivieren's place.
        ' Otherwise the user can reactivate, adjust the proxy settings first, or cancel.
        If bolReaktivierungMoeglich = False Then
            butTab1Weiter.Visible = True
            butTab1Reaktivieren.Visible = False
            butTab1Proxy.Visible = False
            butTab1Abbruch.Visible = False
            butTab1Weiter.Top = butTab1Reaktivieren.Top
        Else
            butTab1Weiter.Visible = False
            butTab1Reaktivieren.Visible = True
            butTab1Proxy.Visible = True
            butTab1Abbruch.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Runs when the grid binds. It makes the grid read-only with single-row selection, applies the
    ''' column order again and hides every stored column as well as Gueltig. Only the masked key,
    ''' the end date and the message stay visible, with German captions and fixed widths.
    ''' </summary>
    Private Sub dgLizenzen_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgLizenzen.InitializeLayout
        e.Layout.UseFixedHeaders = True
        e.Layout.GroupByBox.Hidden = True
        e.Layout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        e.Layout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        e.Layout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.MaxSelectedRows = 1
        e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        e.Layout.Override.RowAppearance.BackColor = Color.FromArgb(245, 245, 245)
        e.Layout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(245, 245, 224)

        dtLocalUpdateLizenzenListe.Columns("IDLizenzen").SetOrdinal(0)
        dtLocalUpdateLizenzenListe.Columns("IDINTProduktgruppe").SetOrdinal(1)
        dtLocalUpdateLizenzenListe.Columns("Lizenzkey").SetOrdinal(2)
        dtLocalUpdateLizenzenListe.Columns("Registrierung").SetOrdinal(3)
        dtLocalUpdateLizenzenListe.Columns("Freischaltung").SetOrdinal(4)
        dtLocalUpdateLizenzenListe.Columns("Name").SetOrdinal(5)
        dtLocalUpdateLizenzenListe.Columns("Ort").SetOrdinal(6)
        dtLocalUpdateLizenzenListe.Columns("Gueltig").SetOrdinal(7)
        dtLocalUpdateLizenzenListe.Columns("LizenzkeyDecr").SetOrdinal(8)
        dtLocalUpdateLizenzenListe.Columns("GueltigBis").SetOrdinal(9)
        dtLocalUpdateLizenzenListe.Columns("Meldung").SetOrdinal(10)

        e.Layout.Bands(0).Columns("IDLizenzen").Hidden = True
        e.Layout.Bands(0).Columns("IDINTProduktgruppe").Hidden = True
        e.Layout.Bands(0).Columns("Lizenzkey").Hidden = True
        e.Layout.Bands(0).Columns("Registrierung").Hidden = True
        e.Layout.Bands(0).Columns("Freischaltung").Hidden = True
        e.Layout.Bands(0).Columns("Name").Hidden = True
        e.Layout.Bands(0).Columns("Ort").Hidden = True
        e.Layout.Bands(0).Columns("Gueltig").Hidden = True

        e.Layout.Bands(0).Columns("LizenzkeyDecr").Header.Caption = "Lizenz"
        e.Layout.Bands(0).Columns("GueltigBis").Header.Caption = "bis"
        e.Layout.Bands(0).Columns("Meldung").Header.Caption = " "

        e.Layout.Bands(0).Columns("LizenzkeyDecr").Width = 240
        e.Layout.Bands(0).Columns("GueltigBis").Width = 70
        e.Layout.Bands(0).Columns("Meldung").Width = 140

    End Sub

    ''' <summary>
    ''' Shows the configuration dialog modally, centred on this form, without a control box or
    ''' taskbar entry. ProxyDatenlesen is called after the dialog closes, before the user can press
    ''' Reaktivieren again.
    ''' </summary>
    Private Sub butTab1Proxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Proxy.Click
        Dim aktfrmConfig As New frmOPTKonfiguration()
        aktfrmConfig.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        aktfrmConfig.MaximizeBox = False
        aktfrmConfig.MinimizeBox = False
        aktfrmConfig.ShowInTaskbar = False
        aktfrmConfig.ControlBox = False
        aktfrmConfig.StartPosition = FormStartPosition.CenterParent
        aktfrmConfig.ShowDialog(Me)
        ProxyDatenlesen()
    End Sub

    ''' <summary>
    ''' Sets "Close" explicitly, so FormClosing then finds a non-empty Status and leaves it alone.
    ''' </summary>
    Private Sub butTab1Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Abbruch.Click
        aktLizenzPur.Status = "Close"
        Close()
    End Sub

    ''' <summary>
    ''' The Boolean returned by MakeReAktivieren is not used here. The outcome reaches the caller
    ''' through bolLizenzGeschrieben and the Weiter button.
    ''' </summary>
    Private Sub butTab1Reaktivieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Reaktivieren.Click
        MakeReAktivieren()
    End Sub

    ''' <summary>
    ''' Weiter is the only way out after a reactivation run or when all licences are valid. It
    ''' clears the caller's name, place and key, sets the type text to "Abo", and reports
    ''' "ReAktiviert" only if Datenschreiben completed a write in this form.
    ''' </summary>
    Private Sub butTab1Weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Weiter.Click
        aktLizenzPur.Name = ""
        aktLizenzPur.Ort = ""
        aktLizenzPur.Lizenzkey = ""
        aktLizenzPur.Lizenzart = "Abo"
        If bolLizenzGeschrieben = False Then
            aktLizenzPur.Status = "Close"
        Else
            aktLizenzPur.Status = "ReAktiviert"
        End If
        Cursor = Cursors.Default
        Close()
    End Sub

    ''' <summary>
    ''' Sends every listed row, valid or not, to RENBEDORService.ReAktivateLicense with its name,
    ''' place, key and registration. The locally stored Freischaltung is not sent; the unlock key
    ''' and the key suffix come back from the service. Each answer is rechecked with
    ''' GetLizenzGesamtDetail, valid results are saved through Datenschreiben, and the row's Meldung
    ''' and GueltigBis are updated. Returns True when at least one rechecked licence was valid.
    ''' </summary>
    Private Function MakeReAktivieren() As Boolean
        Cursor = Cursors.WaitCursor
        Dim aktRENBEDORService As RENBEDORService
        Dim aktLizenzWebDetail As LizenzWebDetail
        Dim bolReAktiviert As Boolean = False
        For Each aktRow As DataRow In dtLocalUpdateLizenzenListe.Rows
            Dim strLocalName As String = ""
            Dim strLocalOrt As String = ""
            Dim strLokalLizenzKey As String = ""
            Dim strLokalRegistrierKey As String = ""
            Dim strLokalFreischaltkey As String = ""
            Dim strLokalLizenzkeyZusatz As String = ""
            Dim strLokalMeldung As String = ""

            If IsDBNull(aktRow("Name")) = False Then
                strLocalName = aktRow("Name")
            End If
            If IsDBNull(aktRow("Ort")) = False Then
                strLocalOrt = aktRow("Ort")
            End If
            If IsDBNull(aktRow("Lizenzkey")) = False Then
                strLokalLizenzKey = aktRow("Lizenzkey")
            End If
            If IsDBNull(aktRow("Registrierung")) = False Then
                strLokalRegistrierKey = aktRow("Registrierung")
            End If

            ' A failed service call ends the whole run at once. Earlier rows keep their updates,
            ' but AcceptChanges, the grid refresh, the button switch and MakeStart below are
            ' skipped, so Reaktivieren stays available for another try, for example after the
            ' proxy settings have been changed.
            Try
                aktRENBEDORService = New RENBEDORService
                aktLizenzWebDetail = aktRENBEDORService.ReAktivateLicense(strLocalName, strLocalOrt, strLokalLizenzKey, strLokalRegistrierKey)
            Catch ex As Exception
                MsgBox("Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbNewLine & vbNewLine & _
                       "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen." & vbNewLine & vbNewLine & _
                       "Falls Sie ein Firewall verwenden, überprüfen Sie bitte die Einstellungen.", MsgBoxStyle.Critical)
                aktRENBEDORService.Dispose()
                Cursor = Cursors.Default
                Return bolReAktiviert
            End Try

            ' An error while evaluating or saving one row is shown in full, marks that row
            ' "Fehler", and the loop goes on with the next row.
            Try

                aktRow("Meldung") = ""
                Dim bolLizenzGesamtGueltig As Boolean = False
                ' An empty strMeldung from the service means it returned keys, which are combined
                ' with the stored name, place, key and registration.
                If aktLizenzWebDetail.strMeldung = "" Then
                    ' Lizenzregistrierung
                    strLokalFreischaltkey = aktLizenzWebDetail.strFreischaltkey
                    strLokalLizenzkeyZusatz = aktLizenzWebDetail.strLizenzkeyZusatz
                    Dim aktLizenzGesamtDetail As LizenzDetail
                    ' Neue Prüfung der Gesamt - Lizenz
                    aktLizenzGesamtDetail = GetLizenzGesamtDetail(strLocalName, strLocalOrt, strLokalLizenzKey, strLokalRegistrierKey, strLokalFreischaltkey, strLokalLizenzkeyZusatz)
                    strLokalMeldung = aktLizenzGesamtDetail.strMeldung
                    If aktLizenzGesamtDetail.strMeldung = "" Then
                        If aktLizenzGesamtDetail.bolGueltig = True Then
                            ' Wenn die neue Lizenz gültig ist, dann kann sie übernommen werden.
                            bolReAktiviert = True
                            ' After a successful write, the row gets the same type and machine
                            ' checks as in MakeLizenzListe. When the write returns False, only the
                            ' write message is set and the old GueltigBis stays.
                            If Datenschreiben(strSYSDBPfad, strLocalName, strLocalOrt, aktLizenzGesamtDetail) = True Then
                                ' Lizenzart überprüfen
                                Select Case aktLizenzGesamtDetail.intLizenzart
                                    Case 1, 2
                                        ' Vollversion, Vollversion 30 Tage Verlängerung
                                        ' HDNR überprüfen
                                        If aktLizenzGesamtDetail.intHDNrGesamt = CLng(strSYSMachineID) Then
                                            ' Zugriff bis überpürfen
                                            Dim datAbweichung As Date = CDate(aktLizenzGesamtDetail.datGueltigBis.AddDays(-1))
                                            If datAbweichung >= Now() Then
                                                bolLizenzGesamtGueltig = True
                                                aktRow("Meldung") = "gültig"
                                            Else
                                                bolLizenzGesamtGueltig = False
                                                aktRow("Meldung") = "abgelaufen"
                                            End If
                                            aktRow("GueltigBis") = datAbweichung.ToShortDateString
                                        Else
                                            bolLizenzGesamtGueltig = False
                                            aktRow("Meldung") = "ungültige Gerätenummer"
                                            aktRow("GueltigBis") = ""
                                        End If
                                    Case 5, 6
                                        ' Verlängerung, Aboverlängerung
                                        ' HDNR überprüfen
                                        If aktLizenzGesamtDetail.intHDNrGesamt = CLng(strSYSMachineID) Then
                                            bolLizenzGesamtGueltig = True
                                            aktRow("Meldung") = "nicht verlängerbar"
                                        Else
                                            bolLizenzGesamtGueltig = False
                                            aktRow("Meldung") = "ungültige Gerätenummer"
                                            aktRow("GueltigBis") = ""
                                        End If
                                    Case Else
                                        bolLizenzGesamtGueltig = False
                                        aktRow("Meldung") = "ungültige Lizenzart"
                                        aktRow("GueltigBis") = ""
                                End Select
                            Else
                                aktRow("Meldung") = "Daten konnten nicht geschrieben werden"
                            End If
                        Else
                            aktRow("Gueltig") = False
                            aktRow("Meldung") = "ungültig"
                            aktRow("GueltigBis") = ""
                        End If
                    Else
                        aktRow("Meldung") = aktLizenzGesamtDetail.strMeldung
                        aktRow("GueltigBis") = ""
                        aktRow("Gueltig") = False
                    End If
                Else
                    ' Dlg "Lizenzregistrierung" Status("Meldung")
                    aktRow("Meldung") = aktLizenzWebDetail.strMeldung
                    aktRow("GueltigBis") = ""
                    aktRow("Gueltig") = False
                End If
            Catch ex As Exception
                MsgBox(ex.ToString, , Text)
                aktRow("Meldung") = "Fehler"
            Finally
                Cursor = Cursors.Default
                aktRENBEDORService.Dispose()
            End Try

        Next

        ' Accepts all row edits so the grid shows the new texts. As in MakeLizenzListe, the table
        ' itself is never saved.
        dtLocalUpdateLizenzenListe.AcceptChanges()

        dgLizenzenMakeFormat()

        dgLizenzen.Refresh()
        ' After a completed run, successful or not, only Weiter remains, so reactivation cannot be
        ' repeated from this form. Weiter moves into Reaktivieren's place.
        butTab1Weiter.Visible = True
        butTab1Reaktivieren.Visible = False
        butTab1Proxy.Visible = False
        butTab1Abbruch.Visible = False
        butTab1Weiter.Top = butTab1Reaktivieren.Top
        MakeStart()
        Cursor = Cursors.Default

        Return bolReAktiviert

    End Function
    ''' <summary>
    ''' Writes one reactivated licence into staLizenzen. It loads the whole table over the write
    ''' connection, changes every row whose Lizenzkey equals the detail's key, and sends the changes
    ''' back through an OleDbCommandBuilder. It returns True and sets bolLizenzGeschrieben after the
    ''' update. A load or update error shows a message and returns False through Exit Function;
    ''' after a load error the database is untouched.
    ''' </summary>
    Private Function Datenschreiben(ByVal strOrgPfad As String, ByVal strName As String, ByVal strOrt As String, ByVal aktLizenzGesamtDetail As LizenzDetail) As Boolean

        Dim bolSuccessfullyDone As Boolean = False
        Dim aktCommand As OleDb.OleDbCommand
        Dim aktCommandBuilder As OleDb.OleDbCommandBuilder
        Dim aktDataAdapter As OleDb.OleDbDataAdapter
        Dim aktDataRow As DataRow
        Dim aktDataTable As DataTable = New DataTable
        Dim aktDataRows() As DataRow
        Dim strCommand As String
        Dim aktConnection As New OleDb.OleDbConnection(strConnectionWrite)

        Try
            aktConnection.Open()
            ' Tabelle Lizenz einlesen
            aktDataTable.Dispose()
            aktDataTable = New DataTable
            strCommand = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung, LizenzkeyZusatz, FreischaltungAm, IDLizenzart, IDINTProduktgruppe"
            strCommand += " FROM staLizenzen"
            aktCommand = New OleDb.OleDbCommand(strCommand, aktConnection)
            aktDataAdapter = New OleDb.OleDbDataAdapter(aktCommand)
            aktDataAdapter.Fill(aktDataTable)
            aktDataAdapter.Dispose()
            aktCommand.Dispose()
            ' The connection is closed between reading and writing and opened again for the
            ' update.
            aktConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "RENBEDOR Lizenz")
            If aktDataAdapter IsNot Nothing Then aktDataAdapter.Dispose()
            If aktCommand IsNot Nothing Then aktCommand.Dispose()
            aktConnection.Close()
            aktConnection.Dispose()
            Exit Function
        Finally
        End Try

        ' Single quotes in the key are doubled so it stays one literal inside the DataTable
        ' filter; the key AB'C becomes Lizenzkey='AB''C'. Every matching row is changed, so
        ' duplicate keys all receive the same data.
        aktDataRows = aktDataTable.Select("Lizenzkey='" & Replace(aktLizenzGesamtDetail.Lizenzkey, "'", "''") & "'", "")
        For Each aktDataRow In aktDataRows
            aktDataRow.BeginEdit()
            aktDataRow("Lizenznummer") = aktLizenzGesamtDetail.intLizenznummer
            aktDataRow("Name") = strName
            aktDataRow("Ort") = strOrt
            aktDataRow("Lizenzkey") = aktLizenzGesamtDetail.Lizenzkey
            aktDataRow("Registrierung") = aktLizenzGesamtDetail.Registrierkey
            aktDataRow("Freischaltung") = aktLizenzGesamtDetail.Freischaltkey
            aktDataRow("LizenzkeyZusatz") = aktLizenzGesamtDetail.LizenzkeyZusatz
            ' The licence type and product group stored in the row come from the rechecked detail,
            ' not from the old row. FreischaltungAm is loaded but left unchanged.
            aktDataRow("IDLizenzart") = aktLizenzGesamtDetail.intLizenzart
            aktDataRow("IDINTProduktgruppe") = aktLizenzGesamtDetail.intIDProduktgruppe
            aktDataRow.EndEdit()
        Next
        Try
            aktConnection.Open()
            strCommand = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung, LizenzkeyZusatz, FreischaltungAm, IDLizenzart, IDINTProduktgruppe"
            strCommand += " FROM staLizenzen"
            ' The command builder derives INSERT and UPDATE statements from this SELECT, which
            ' needs a primary-key column among the selected ones. Update then sends only the rows
            ' changed above; untouched rows produce no statements.
            aktDataAdapter = New OleDb.OleDbDataAdapter(strCommand, aktConnection)
            aktCommandBuilder = New OleDb.OleDbCommandBuilder(aktDataAdapter)
            aktDataAdapter.InsertCommand = aktCommandBuilder.GetInsertCommand()
            aktDataAdapter.UpdateCommand = aktCommandBuilder.GetUpdateCommand()
            aktDataAdapter.Update(aktDataTable)
            aktDataTable.AcceptChanges()
            aktConnection.Close()
            bolLizenzGeschrieben = True
        Catch ex As Exception
            If aktCommandBuilder IsNot Nothing Then aktCommandBuilder.Dispose()
            If aktDataAdapter IsNot Nothing Then aktDataAdapter.Dispose()
            aktConnection.Close()
            aktConnection.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "RENBEDOR Lizenz")
            Exit Function
        Finally
        End Try
        ' The connection is disposed only on this success path; both error paths dispose it
        ' themselves before leaving.
        aktConnection.Dispose()
        bolSuccessfullyDone = True
        Return bolSuccessfullyDone

    End Function

End Class
