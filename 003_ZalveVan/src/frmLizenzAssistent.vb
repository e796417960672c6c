''' <summary>
''' Walks the user through entering, activating or deactivating a license, and reports the outcome
''' to the caller through aktLizenzPur, chiefly its Status. The caller sets aktLizenzPur and
''' bolLizenzEdit before showing the form. On the first Activated event the form opens either on the
''' key-entry tab or, when a stored license is valid, on the activation tab in deactivation mode.
''' The online path runs from butTab1Weiter (RENBEDORService.ShowLicense fills tab 2) to
''' butTab2Aktivieren (AktivateLicense, then LizenzDatenschreiben). When the service cannot be
''' reached, the manual buttons let the user generate a registration key, pass it on, type in the
''' returned keys and complete activation locally. Module globals such as bolSYSLizenzGueltig and
''' the strSYS fields hold the stored license between LizenzDatenlesen calls.
''' </summary>
Public Class frmLizenzAssistent
    Public WithEvents EAR As EmbeddedAssemblyResolverClass = New EmbeddedAssemblyResolverClass()
    Public bolStart As Boolean
    ''' <summary>
    ''' Result object shared with the caller and required before the form closes, because
    ''' FormClosing reads its Status. This form writes the Status values "", "Close",
    ''' "KeinZalveVan", "Erfolg" and "Deaktiviert".
    ''' </summary>
    Public aktLizenzPur As clsLizenzPur
    ''' <summary>
    ''' Set by the caller before showing. False always starts on the key tab; True loads the stored
    ''' license first and opens on tab 2 for deactivation if it is valid.
    ''' </summary>
    Public bolLizenzEdit As Boolean = False
    Dim bolAufbau As Boolean
    ''' <summary>
    ''' Activated fires every time the form regains focus, for example after the proxy dialog or a
    ''' message box closes, so this flag limits the tab setup to the first activation and keeps
    ''' typed input from being reset.
    ''' </summary>
    Dim bolFirstTime As Boolean = True
    Dim bolManuelleAktivierung As Boolean = False
    ''' <summary>
    ''' Decides whether butTab2Aktivieren deactivates or activates; only the valid-stored-license
    ''' branch of Activated sets it to True.
    ''' </summary>
    Dim bolDeAktivierung As Boolean = False

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Assigned after InitializeComponent so it replaces whatever icon the designer set.
        Me.Icon = My.Resources.RENBEDORIcon

    End Sub


    Private Sub frmLizenzAssistent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bolFirstTime Then
            bolFirstTime = False

            ' Fresh entry: only the key tab is usable, and tab 2's cancel button stays hidden
            ' because tab 1 has its own.
            If bolLizenzEdit = False Then
                tabGesamt.Tabs("Lizenzkey").Visible = True
                tabGesamt.Tabs("Lizenzkey").Enabled = True
                tabGesamt.Tabs("Aktivierung").Visible = False
                tabGesamt.Tabs("Aktivierung").Enabled = False
                butTab2Abbruch.Visible = False
                txtTab1Lizenzkey.Focus()
            Else
                ' Refreshes the module globals from stored data; bolSYSLizenzGueltig and the
                ' strSYS fields are read right after, so this call must come first.
                Call modDaten.LizenzDatenlesen()
                If bolSYSLizenzGueltig = True Then
                    tabGesamt.Tabs("Lizenzkey").Visible = False
                    tabGesamt.Tabs("Lizenzkey").Enabled = False
                    tabGesamt.Tabs("Aktivierung").Visible = True
                    tabGesamt.Tabs("Aktivierung").Enabled = True
                    butTab2Abbruch.Visible = True

                    txtTab2Name.Focus()
                    Call Datenlesen()
                    txtTab2Name.Text = strSYSKunde
                    txtTab2Ort.Text = strSYSOrt
                    txtTab2Lizenzkey.Text = strSYSLizenzkey
                    txtTab2Registrierung.Text = strSYSRegistrierkey
                    txtTab2Freischaltung.Text = strSYSFreischaltkey
                    txtTab2LizenzkeyZusatz.Text = strSYSLizenzkeyZusatz
                    ' From here on butTab2Aktivieren runs MakeDeAktivieren, and its caption and
                    ' image are switched to match.
                    bolDeAktivierung = True
                    butTab2Aktivieren.Text = "Deaktivieren"
                    butTab2Aktivieren.Appearance.Image = My.Resources.picProtectErrInternet32
                Else
                    tabGesamt.Tabs("Lizenzkey").Visible = True
                    tabGesamt.Tabs("Lizenzkey").Enabled = True
                    tabGesamt.Tabs("Aktivierung").Visible = False
                    tabGesamt.Tabs("Aktivierung").Enabled = False
                    butTab2Abbruch.Visible = False
                    txtTab1Lizenzkey.Focus()
                    ' No valid stored license, so the globals are blanked and nothing from an
                    ' invalid license can prefill later steps.
                    strSYSKunde = ""
                    strSYSOrt = ""
                    strSYSLizenzkey = ""
                    strSYSRegistrierkey = ""
                    strSYSFreischaltkey = ""
                    strSYSLizenzkeyZusatz = ""
                    intSYSLizenznummer = 0
                    intSYSLizenzart = 0
                    intSYSIDProduktgruppe = 0
                    strSYSIDLizenzen = ""
                End If
            End If

            ' In every branch the manual-activation controls start hidden. They appear only after
            ' a failed service call or through butTab1ManuelleAktivierung.
            butTab1ManuelleAktivierung.Visible = False
            butTab2AktivierungErstellen.Visible = False
            butTab2ManuelleAktivierung.Visible = False
            butAppClipboardLizenz.Visible = False

        End If
    End Sub

    Private Sub frmLizenzAssistent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the local machine ID. butTab2AktivierungErstellen later overwrites it with the ID
        ' carried in the generated registration key.
        txtTab2IDMachine.Text = GetMachineID()
    End Sub

    Private Sub frmLizenzAssistent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any path that leaves Status empty ends as "Close". For example, butTab2Abbruch sets ""
        ' and calls Close, so the caller receives "Close".
        If aktLizenzPur.Status = "" Then
            aktLizenzPur.Status = "Close"
        End If
    End Sub

    Private Sub Datenlesen()

    End Sub

    ''' <summary>
    ''' Opens the proxy settings modally. ProxyDatenlesen runs only after ShowDialog returns, so the
    ''' next service call uses the saved settings.
    ''' </summary>
    Private Sub butTab1Proxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Proxy.Click
        Dim frmProxy As New frmOPTKonfiguration
        With frmProxy
            .FormBorderStyle = FormBorderStyle.FixedDialog
            .MaximizeBox = False
            .MinimizeBox = False
            .ShowInTaskbar = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterParent
            .ShowDialog(Me)
        End With
        Call ProxyDatenlesen()

    End Sub

    Private Sub butTab1Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Abbruch.Click
        aktLizenzPur.Status = "Close"
        Me.Close()
    End Sub

    Private Sub butTab1Weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Weiter.Click
        ' Empty input is ignored without a message.
        If IsNothing(txtTab1Lizenzkey.Value) = True Then Exit Sub

        Dim strLizenzkey As String = ""
        Dim intLenLizenzWeb As Integer = 0
        Dim strKeyDecrypt As String = ""
        Dim aktLizenzDetail As LizenzDetail
        Dim aktRENBEDOR As RENBEDORService = Nothing
        Dim aktLizenzweb As LizenzWebDetail


        strLizenzkey = txtTab1Lizenzkey.Text
        intLenLizenzWeb = strLizenzkey.Length

        ' Only a 35-character entry goes on to decryption; a 34- or 36-character entry falls
        ' through to the "ungültig" message in the Else branch.
        If intLenLizenzWeb = 35 Then

            strKeyDecrypt = GetKeyDecrypted(strLizenzkey)

            Dim bolFehler As Boolean = False

            ' The decrypted key is rejected if CheckKey returns False or if it contains a space.
            ' Both cases give the same message.
            If CheckKey(strKeyDecrypt) = False Then

                bolFehler = True

            End If

            If InStr(strKeyDecrypt, " ") > 0 Then

                bolFehler = True

            End If

            If bolFehler = True Then
                MsgBox("Der eingetragene Lizenzkey ist ungültig!", MsgBoxStyle.Information)
                Exit Sub

            Else

                Dim aktLizenzkeyDetail As LizenzkeyDetail
                aktLizenzkeyDetail = GetLizenzkeyDetail(strKeyDecrypt)

                Me.Cursor = Cursors.WaitCursor

                Try
                    aktRENBEDOR = New RENBEDORService
                    ' The service receives strEncrypt of the key exactly as typed, not the
                    ' decrypted form checked above.
                    aktLizenzweb = aktRENBEDOR.ShowLicense(strEncrypt(strLizenzkey))
                    aktRENBEDOR.Dispose()
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    MsgBox("Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbCrLf & vbCrLf & _
                       "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen oder führen sie die Aktivierung manuell durch.", MsgBoxStyle.Critical)
                    ' After a failed connection the status stays "KeinZalveVan" if the user closes
                    ' now. The manual activation button becomes the way forward.
                    aktLizenzPur.Status = "KeinZalveVan"
                    butTab1ManuelleAktivierung.Visible = True
                    Me.Cursor = Cursors.Default
                    aktRENBEDOR.Dispose()
                    Exit Sub
                Finally

                End Try

                Try

                    ' A non-empty strMeldung from the service means the key was refused. The
                    ' message is shown and the wizard stays on the key tab.
                    If aktLizenzweb.strMeldung <> "" Then
                        MsgBox(aktLizenzweb.strMeldung, MsgBoxStyle.OkOnly, Me.Text)
                        Exit Sub
                    End If


                    ' The reply fills tab 2 and is copied into aktLizenzPur, so the caller sees
                    ' customer, place and key even if activation is never completed.
                    txtTab2Name.Text = aktLizenzweb.strKunde
                    txtTab2Ort.Text = aktLizenzweb.strOrt
                    txtTab2Lizenzkey.Text = aktLizenzweb.strLizenzkey

                    aktLizenzPur.Name = aktLizenzweb.strKunde
                    aktLizenzPur.Ort = aktLizenzweb.strOrt
                    aktLizenzPur.Lizenzkey = aktLizenzweb.strLizenzkey
                    aktLizenzPur.LizenzkeyZusatz = aktLizenzweb.strLizenzkeyZusatz
                    aktLizenzPur.Lizenzart = "Einzel"

                    aktLizenzDetail = GetLizenzGesamtDetail(aktLizenzweb.strKunde, aktLizenzweb.strOrt, aktLizenzweb.strLizenzkey, aktLizenzweb.strRegistrierkey, aktLizenzweb.strFreischaltkey, aktLizenzweb.strLizenzkeyZusatz)

                    ' The validity dates are copied only when the combined check returns no
                    ' message; otherwise GueltigAb and GueltigBis keep their previous values.
                    If aktLizenzDetail.strMeldung = "" Then
                        aktLizenzPur.GueltigAb = aktLizenzDetail.datGueltigAb
                        aktLizenzPur.GueltigBis = aktLizenzDetail.datGueltigBis
                    End If

                    ' Clears a "KeinZalveVan" left by an earlier failed attempt, so closing from
                    ' here makes FormClosing report "Close".
                    aktLizenzPur.Status = ""
                    ' The tab switch is wrapped in SuspendLayout/ResumeLayout so both tabs change
                    ' in a single layout pass.
                    Me.SuspendLayout()
                    tabGesamt.Tabs("Lizenzkey").Visible = False
                    tabGesamt.Tabs("Lizenzkey").Enabled = False
                    tabGesamt.Tabs("Aktivierung").Visible = True
                    tabGesamt.Tabs("Aktivierung").Enabled = True
                    Me.Refresh()
                    Me.ResumeLayout()
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.OkOnly, Me.Text)

                End Try

            End If

        Else
            MsgBox("Der eingetragene Lizenzkey ist ungültig!", MsgBoxStyle.Information)
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Switches to tab 2 with name, place, license key and release key editable and the manual
    ''' buttons shown. txtTab2Registrierung is not unlocked here; butTab2AktivierungErstellen fills
    ''' it.
    ''' </summary>
    Private Sub butTab1ManuelleAktivierung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1ManuelleAktivierung.Click
        Dim strLizenzkey As String = ""
        Dim intLenLizenzWeb As Integer = 0
        Dim strKeyDecrypt As String = ""

        bolManuelleAktivierung = True

        Me.SuspendLayout()
        tabGesamt.Tabs("Lizenzkey").Visible = False
        tabGesamt.Tabs("Lizenzkey").Enabled = False
        tabGesamt.Tabs("Aktivierung").Visible = True
        tabGesamt.Tabs("Aktivierung").Enabled = True
        txtTab2Name.ReadOnly = False
        txtTab2Ort.ReadOnly = False
        txtTab2Lizenzkey.ReadOnly = False
        txtTab2Freischaltung.ReadOnly = False
        butTab2AktivierungErstellen.Visible = True
        butTab2ManuelleAktivierung.Visible = True
        butAppClipboardLizenz.Visible = True
        butTab2Abbruch.Visible = True
        ' The online activate button is hidden, so this path can only be completed with
        ' butTab2ManuelleAktivierung.
        butTab2Aktivieren.Visible = False

        If txtTab1Lizenzkey.Text <> "" Then
            strLizenzkey = txtTab1Lizenzkey.Text
            intLenLizenzWeb = strLizenzkey.Length

            ' The tab 1 key is copied over only if it is 29 characters long and passes the same
            ' CheckKey and space tests. Otherwise the user types the key on tab 2.
            If intLenLizenzWeb = 29 Then

                strKeyDecrypt = GetKeyDecrypted(strLizenzkey)

                Dim bolFehler As Boolean = False

                If CheckKey(strKeyDecrypt) = False Then

                    bolFehler = True

                End If

                If InStr(strKeyDecrypt, " ") > 0 Then

                    bolFehler = True

                End If
                If bolFehler = False Then

                    txtTab2Lizenzkey.Text = txtTab1Lizenzkey.Text

                End If

            End If
        End If

        Me.Refresh()
        Me.ResumeLayout()

        txtTab2Name.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub butTab2Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab2Abbruch.Click
        ' Left empty on purpose; FormClosing then turns it into "Close".
        aktLizenzPur.Status = ""
        Me.Close()

    End Sub

    Private Sub butTab2Aktivieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab2Aktivieren.Click
        If bolDeAktivierung = True Then
            Call MakeDeAktivieren()
        Else
            Call MakeAktivieren()
        End If
    End Sub

    ''' <summary>
    ''' Builds a registration key from name, place and license key and sends it to AktivateLicense.
    ''' The returned registration, release and supplementary keys are combined by
    ''' GetLizenzGesamtDetail, and success is reported only if the result is valid and
    ''' LizenzDatenschreiben returns True.
    ''' </summary>
    Private Sub MakeAktivieren()
        Dim aktReg As MakeKeyDetail
        Dim aktLizenzDetail As LizenzDetail
        Dim aktRENBEDOR As RENBEDORService
        Dim aktLizenzweb As LizenzWebDetail
        aktReg = MakeRegistrierkey(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Text)
        Me.Cursor = Cursors.WaitCursor
        aktRENBEDOR = New RENBEDORService
        Try
            aktLizenzweb = aktRENBEDOR.AktivateLicense(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Text, aktReg.strKey)
            Me.Cursor = Cursors.Default
            aktRENBEDOR.Dispose()
        Catch ex As Exception
            MsgBox("Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbCrLf & vbCrLf & _
               "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen.", MsgBoxStyle.Critical)
            butTab2AktivierungErstellen.Visible = True
            butTab2ManuelleAktivierung.Visible = True
            butAppClipboardLizenz.Visible = True
            Me.Cursor = Cursors.Default
            aktRENBEDOR.Dispose()
            Exit Sub
        End Try

        ' A service message ends the attempt and the form stays open for another try.
        If aktLizenzweb.strMeldung <> "" Then
            MsgBox(aktLizenzweb.strMeldung, MsgBoxStyle.OkOnly, Me.Text)
        Else
            aktLizenzDetail = GetLizenzGesamtDetail(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Text, aktLizenzweb.strRegistrierkey, aktLizenzweb.strFreischaltkey, aktLizenzweb.strLizenzkeyZusatz)
            ' An error message from the combined check ends the attempt before bolGueltig is
            ' looked at.
            If aktLizenzDetail.strMeldung <> "" Then
                MsgBox(aktLizenzDetail.strMeldung, MsgBoxStyle.Critical)
                Exit Sub
            End If

            If aktLizenzDetail.bolGueltig = True Then
                ' If writing the license returns False, no message is shown, Status is unchanged
                ' and the form stays open.
                If LizenzDatenschreiben(txtTab2Name.Text, txtTab2Ort.Text, aktLizenzDetail) = True Then
                    MsgBox("Die Lizenz wurde erfolgreich aktiviert!", MsgBoxStyle.Information, "RENBEDOR")
                    aktLizenzPur.Name = txtTab2Name.Text
                    aktLizenzPur.Ort = txtTab2Ort.Text
                    aktLizenzPur.Lizenzkey = aktLizenzDetail.Lizenzkey
                    aktLizenzPur.Lizenzart = "Einzel"
                    aktLizenzPur.Status = "Erfolg"
                    ' Reloads the module globals so the rest of the application sees the new
                    ' license before the form closes.
                    Call LizenzDatenlesen()
                    Me.Close()
                End If
            Else
                MsgBox(aktLizenzDetail.strMeldung, MsgBoxStyle.Critical)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Sends all five tab-2 values to DeAktivateAppLicense. Only a True reply clears the fields and
    ''' calls LizenzLoeschen, and only a successful delete sets Status to "Deaktiviert" and closes
    ''' the form.
    ''' </summary>
    Private Sub MakeDeAktivieren()
        Dim bolDeaktivierterfolg As Boolean = False
        Dim aktRENBEDOR As RENBEDORService
        Me.Cursor = Cursors.WaitCursor
        aktRENBEDOR = New RENBEDORService

        Try

            bolDeaktivierterfolg = aktRENBEDOR.DeAktivateAppLicense(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Text, txtTab2Registrierung.Text, txtTab2Freischaltung.Text)
            Me.Cursor = Cursors.Default
            aktRENBEDOR.Dispose()
        Catch ex As Exception
            MsgBox("Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbCrLf & vbCrLf & _
                     "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen.", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            aktRENBEDOR.Dispose()
            Exit Sub
        End Try

        If bolDeaktivierterfolg = True Then

            txtTab2Name.Text = ""
            txtTab2Ort.Text = ""
            txtTab2Lizenzkey.Text = ""
            txtTab2Registrierung.Text = ""
            txtTab2Freischaltung.Text = ""
            txtTab2LizenzkeyZusatz.Text = ""
            ' If LizenzLoeschen returns False, the fields are already blank but Status stays as it
            ' was and the form stays open.
            If LizenzLoeschen() = True Then
                MsgBox("Die Lizenz wurde deaktiviert!", MsgBoxStyle.Information, "RENBEDOR")
                aktLizenzPur.Name = ""
                aktLizenzPur.Ort = ""
                aktLizenzPur.Lizenzkey = ""
                aktLizenzPur.Lizenzart = "Einzel"
                aktLizenzPur.Status = "Deaktiviert"
                Call LizenzDatenlesen()
                Me.Cursor = Cursors.Default
                Me.Close()
            End If

        Else
            MsgBox("Die Lizenz konnte nicht deaktiviert werden!", MsgBoxStyle.Critical, "RENBEDOR")
        End If
        ' Resets the cursor on every path that does not exit inside the Try or close the form.
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub butTab2AktivierungErstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab2AktivierungErstellen.Click
        Dim aktReg As MakeKeyDetail
        Dim strRegKey As String

        ' A registration key already in the box is never regenerated. Clicking again only has an
        ' effect once the box is empty.
        If txtTab2Registrierung.Text <> "" Then Exit Sub

        aktReg = MakeRegistrierkey(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Text)

        ' If key generation reports a problem, registration, release and machine ID are all
        ' blanked, so no partial data can be copied or sent.
        If aktReg.strMeldung <> "" Then
            MsgBox(aktReg.strMeldung)
            txtTab2Registrierung.Text = ""
            txtTab2Freischaltung.Text = ""
            txtTab2IDMachine.Text = ""
        Else
            txtTab2Registrierung.Text = aktReg.strKey
            ' The registration key is decoded again with GetKeyDecrypted2 and
            ' GetRegistrierkeyDetail. Its intHDNrGesamt replaces the machine ID on screen, so the
            ' ID the user passes on matches the one inside the key.
            strRegKey = GetKeyDecrypted2(txtTab2Registrierung.Text)
            Dim aktRegistrierkeydetail As RegistrierkeyDetail = GetRegistrierkeyDetail(strRegKey)
            txtTab2IDMachine.Text = CStr(aktRegistrierkeydetail.intHDNrGesamt)

            ' Text shown in frmInfoManuell, one value per line: name, place, license key,
            ' registration key and machine ID, under the "Einzelbezug" heading.
            Dim strAktivierungsdaten As String
            strAktivierungsdaten = "Registrierungsdaten Einzelbezug" & vbCrLf
            strAktivierungsdaten = strAktivierungsdaten & "Kundenname: " & txtTab2Name.Text & vbCrLf
            strAktivierungsdaten = strAktivierungsdaten & "Ort: " & txtTab2Ort.Text & vbCrLf
            strAktivierungsdaten = strAktivierungsdaten & "Lizenzschlüssel: " & txtTab2Lizenzkey.Text & vbCrLf
            strAktivierungsdaten = strAktivierungsdaten & "Aktivierungsschlüssel: " & txtTab2Registrierung.Text & vbCrLf
            strAktivierungsdaten = strAktivierungsdaten & "Rechner ID: " & txtTab2IDMachine.Text & vbCrLf
            Dim aktfrmInfoManuell As New frmInfoManuell
            With aktfrmInfoManuell
                .strAktivierungsdaten = strAktivierungsdaten
                .FormBorderStyle = FormBorderStyle.FixedDialog
                .MaximizeBox = False
                .MinimizeBox = False
                .ShowInTaskbar = False
                .ControlBox = False
                .StartPosition = FormStartPosition.CenterParent
                .ShowDialog(Me)
            End With
        End If

    End Sub

    Private Sub butAppClipboardLizenz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAppClipboardLizenz.Click
        ' Copying is refused until a registration key has been generated.
        If Me.txtTab2Registrierung.Text = "" Then
            Call MsgBox("Bitte erstellen Sie zuerst die Aktivierung!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strLizenz As String
        ' Same values as the frmInfoManuell text, but the heading has no "Einzelbezug".
        strLizenz = "Registrierungsdaten" & vbCrLf
        strLizenz = strLizenz & "Kundenname: " & txtTab2Name.Text & vbCrLf
        strLizenz = strLizenz & "Ort: " & txtTab2Ort.Text & vbCrLf
        strLizenz = strLizenz & "Lizenzschlüssel: " & txtTab2Lizenzkey.Text & vbCrLf
        strLizenz = strLizenz & "Aktivierungsschlüssel: " & txtTab2Registrierung.Text & vbCrLf
        strLizenz = strLizenz & "Rechner ID: " & txtTab2IDMachine.Text & vbCrLf
        ' SetDataObject without the copy flag, so by standard Windows Forms behavior the text is
        ' not kept on the clipboard after the application exits.
        System.Windows.Forms.Clipboard.SetDataObject(strLizenz)


    End Sub

    ''' <summary>
    ''' Completes activation offline from the six typed values. All six are required, and every
    ''' empty field is listed in a single message instead of stopping at the first one.
    ''' </summary>
    Private Sub butTab2ManuelleAktivierung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab2ManuelleAktivierung.Click
        Dim bolEingabefehler As Boolean = False
        Dim strEingabe As String = ""
        If txtTab2Name.Text = "" Then
            strEingabe = strEingabe & "Kundenname" & vbCrLf
            bolEingabefehler = True
        End If
        If txtTab2Ort.Text = "" Then
            strEingabe = strEingabe & "Ort" & vbCrLf
            bolEingabefehler = True
        End If
        If txtTab2Lizenzkey.Text = "" Then
            strEingabe = strEingabe & "Lizenzkey" & vbCrLf
            bolEingabefehler = True
        End If
        If txtTab2Registrierung.Text = "" Then
            strEingabe = strEingabe & "Aktivierung" & vbCrLf
            bolEingabefehler = True
        End If
        If txtTab2Freischaltung.Text = "" Then
            strEingabe = strEingabe & "Freischaltung" & vbCrLf
            bolEingabefehler = True
        End If
        If txtTab2LizenzkeyZusatz.Text = "" Then
            strEingabe = strEingabe & "LizenzkeyZusatz" & vbCrLf
            bolEingabefehler = True
        End If


        If bolEingabefehler = True Then

            MsgBox("Folgende Felder müssen ausgefüllt werden:" & vbCrLf & vbCrLf & strEingabe, MsgBoxStyle.Critical)
            Exit Sub
        End If


        ' The tab 2 key gets the same CheckKey and space tests as on tab 1, but no length check.
        Dim strLizenzkey As String = GetKeyDecrypted(txtTab2Lizenzkey.Text)
        Dim aktLizenzDetail As LizenzDetail

        Dim bolFehler As Boolean = False
        If CheckKey(strLizenzkey) = False Then
            bolFehler = True
        End If
        If InStr(strLizenzkey, " ") > 0 Then
            bolFehler = True
        End If

        If bolFehler = True Then
            MsgBox("Ungültiger Lizenzschlüssel!" & vbCrLf & vbCrLf & "Die eingegebenen Daten müssen mit den Registrierungsdaten übereinstimmen!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim aktLizenzkeyDetail As LizenzkeyDetail
        aktLizenzkeyDetail = GetLizenzkeyDetail(strLizenzkey)
        ' All six values come straight from the text boxes, so a mistyped registration or release
        ' key is reported by GetLizenzGesamtDetail through strMeldung.
        aktLizenzDetail = GetLizenzGesamtDetail(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Text, txtTab2Registrierung.Text, txtTab2Freischaltung.Text, txtTab2LizenzkeyZusatz.Text)

        If aktLizenzDetail.strMeldung <> "" Then
            MsgBox(aktLizenzDetail.strMeldung & vbCrLf & vbCrLf & "Die eingegebenen Daten müssen mit den Registrierungsdaten übereinstimmen!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' On success this sets the same aktLizenzPur fields and the "Erfolg" status as
        ' MakeAktivieren, then closes the form.
        If aktLizenzDetail.bolGueltig = True Then
            If LizenzDatenschreiben(txtTab2Name.Text, txtTab2Ort.Text, aktLizenzDetail) = True Then
                MsgBox("Die Lizenz wurde erfolgreich aktiviert!", MsgBoxStyle.Information, "RENBEDOR")
                aktLizenzPur.Name = txtTab2Name.Text
                aktLizenzPur.Ort = txtTab2Ort.Text
                aktLizenzPur.Lizenzkey = aktLizenzDetail.Lizenzkey
                aktLizenzPur.Lizenzart = "Einzel"
                aktLizenzPur.Status = "Erfolg"
                Me.Close()
            End If
        Else
            MsgBox(aktLizenzDetail.strMeldung, MsgBoxStyle.Critical)
        End If


    End Sub
End Class
