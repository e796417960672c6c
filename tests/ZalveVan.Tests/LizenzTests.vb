Imports System.Windows.Forms
Imports Xunit
Imports ZalveVan

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test here shares one data folder and database, so the assembly-wide CollectionBehavior
''' switch makes the tests run one after another. The constructor receives the LizenzUmgebung
''' instance for this collection, and the tests use its Server.Port as a proxy address.
''' </summary>
<Collection("Lizenz")>
Public Class LizenzTests
    Private ReadOnly umgebung As LizenzUmgebung

    Public Sub New(ByVal umgebung As LizenzUmgebung)
        Me.umgebung = umgebung
    End Sub

    <Fact>
    Public Sub Start_legt_Datenbank_an_zeigt_Assistenten_Abbruch_laesst_Lizenz_ungueltig()
        ' Deleting the folder recursively, and only when it exists, forces clsLizenzStart to
        ' create the database itself.
        If IO.Directory.Exists(Datenbank.Ordner) Then IO.Directory.Delete(Datenbank.Ordner, True) ' a first start
        Dim strTabellen As String = ""
        Dim lizenz As clsLizenzStart = Nothing

        Ausfuehren(Sub() lizenz = New clsLizenzStart("FSVABS"),
                   Bei("frmLizenzAssistent", Sub(frm)
                                                 ' The table list is read while the wizard is still
                                                 ' open, so it shows what was created before the
                                                 ' wizard appeared. ORDER BY name gives a fixed order
                                                 ' for the comma join that the assertion compares.
                                                 strTabellen = String.Join(",", Abfrage("SELECT name FROM sqlite_master WHERE type = 'table' ORDER BY name").Rows.Cast(Of DataRow)().Select(Function(r) r(0)))
                                                 ' Cancelling is the only action taken in the wizard,
                                                 ' so no key is ever entered.
                                                 Klick(frm, "butTab1Abbruch")
                                             End Sub))

        Assert.Equal("proDruck,staLizenzen,vgProxy", strTabellen)
        ' Both the summary flag and the detail record must report the licence as not valid after a
        ' cancel.
        Assert.False(lizenz.CurrentLizenzGueltig)
        Assert.False(lizenz.CurrentLizenzDetail.bolGueltig)
    End Sub

    ''' <summary>Too short, and of full length with a sign that is no key letter.</summary>
    <Theory>
    <InlineData("HXRFA-SUKCL-HXRFA")>
    <InlineData("HXRFA-SUKCL-HXRFA-SUKCL-HXRFA-SUKC1")>
    Public Sub Start_weist_fehlerhaften_Lizenzkey_ab(ByVal strKey As String)
        Vorbereiten()
        Dim strMeldung As String = ""
        Dim lizenz As clsLizenzStart = Nothing

        Ausfuehren(Sub() lizenz = New clsLizenzStart("FSVABS"),
                   Bei("frmLizenzAssistent", Sub(frm)
                                                 ' The key is written straight into the text box, so
                                                 ' the format check runs only when Weiter is pressed.
                                                 Feld(frm, "txtTab1Lizenzkey").Text = strKey
                                                 Klick(frm, "butTab1Weiter")
                                             End Sub),
                   Bei("MessageBoxForm", Sub(frm)
                                             strMeldung = Meldung(frm)
                                             ' Closing the message box returns control to the
                                             ' wizard, where the third handler cancels it.
                                             frm.Close()
                                         End Sub),
                   Bei("frmLizenzAssistent", Sub(frm) Klick(frm, "butTab1Abbruch")))

        ' Both theory cases, too short and wrong letter, must lead to the same message.
        Assert.Equal("Der eingetragene Lizenzkey ist ungültig!", strMeldung)
        Assert.False(lizenz.CurrentLizenzGueltig)
    End Sub

    <Fact>
    Public Sub Start_fragt_Lizenzserver_und_zeigt_seine_Ablehnung()
        Vorbereiten()
        Dim strMeldung As String = ""
        Dim lizenz As clsLizenzStart = Nothing

        Ausfuehren(Sub() lizenz = New clsLizenzStart("FSVABS"),
                   Bei("frmLizenzAssistent", Sub(frm)
                                                 ' Lizenzkey passes the format check, so this time
                                                 ' the request reaches the test server.
                                                 Feld(frm, "txtTab1Lizenzkey").Text = Lizenzkey
                                                 Klick(frm, "butTab1Weiter")
                                             End Sub),
                   Bei("MessageBoxForm", Sub(frm)
                                             strMeldung = Meldung(frm)
                                             frm.Close()
                                         End Sub),
                   Bei("frmLizenzAssistent", Sub(frm) Klick(frm, "butTab1Abbruch")))

        ' The shown message must be exactly the refusal text that the test server returns.
        Assert.Equal(LicenseServer.Server.ShowLicenseRefusal, strMeldung)
        Assert.False(lizenz.CurrentLizenzGueltig)
        ' A refused activation must leave staLizenzen empty.
        Assert.Equal(0, Abfrage("SELECT * FROM staLizenzen").Rows.Count)
    End Sub

    <Fact>
    Public Sub Renew_Server_lehnt_Verlaengerung_ab_Lizenz_bleibt_wie_sie_war()
        Vorbereiten()
        ' LizenzEintragen runs before the renew class is built, so the form has a licence row to
        ' work on.
        LizenzEintragen()
        Dim strZeile As String = ""
        Dim renew As clsLizenzRenew = Nothing

        Ausfuehren(Sub() renew = New clsLizenzRenew("FSVABS"),
                   Bei("frmLizenzAssistentReAktivieren", Sub(frm) Klick(frm, "butTab1Reaktivieren"),
                       Function(frm) Feld(frm, "butTab1Reaktivieren").Visible),
                   Bei("frmLizenzAssistentReAktivieren", Sub(frm)
                                                             ' Row 0 of the grid holds the result for the single
                                                             ' stored licence, and its Meldung cell carries the
                                                             ' server's answer.
                                                             strZeile = CStr(CType(Feld(frm, "dgLizenzen"), DataGridView).Rows(0).Cells("Meldung").Value)
                                                             ' This handler's condition waits for Weiter to
                                                             ' become visible, which separates it from the first
                                                             ' handler on the same form.
                                                             Klick(frm, "butTab1Weiter")
                                                         End Sub,
                       Function(frm) Feld(frm, "butTab1Weiter").Visible))

        Assert.Equal(LicenseServer.Server.ReAktivateLicenseRefusal, strZeile)
        Assert.False(renew.CurrentLizenzRenew)
        ' Single fails if renewal added or removed rows, and the Freischaltung value must match
        ' what was stored before.
        Assert.Equal(Freischaltung, Abfrage("SELECT Freischaltung FROM staLizenzen").Rows.Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub Delete_Server_lehnt_Deaktivierung_ab_nichts_wird_geloescht()
        Vorbereiten()
        LizenzEintragen()
        Dim strMeldung As String = ""
        Dim delete As clsLizenzDelete = Nothing

        ' The handler's condition waits until the name field holds the expected holder before
        ' pressing the button.
        Ausfuehren(Sub() delete = New clsLizenzDelete("FSVABS"),
                   Bei("frmLizenzAssistentLoeschen", Sub(frm) Klick(frm, "butTab2Aktivieren"),
                       Function(frm) Feld(frm, "txtTab1Name").Text = "Muster Bau GmbH"),
                   Bei("MessageBoxForm", Sub(frm)
                                             strMeldung = Meldung(frm)
                                             frm.Close()
                                         End Sub),
                   Bei("frmLizenzAssistentLoeschen", Sub(frm) Klick(frm, "butTab2Abbruch")))

        Assert.Equal("Die Lizenz konnte nicht deaktiviert werden!", strMeldung)
        Assert.False(delete.CurrentLizenzGeloescht)
        ' The one stored row is still there, so a refused deactivation deletes nothing locally.
        Assert.Equal(1, Abfrage("SELECT * FROM staLizenzen").Rows.Count)
    End Sub

    <Fact>
    Public Sub Proxy_wird_in_vgProxy_gespeichert_und_zurueckgelesen()
        Vorbereiten()
        ' The proxy points at the test server on loopback, using the port taken from the fixture.
        Dim strProxy As String = "127.0.0.1:" & umgebung.Server.Port
        Dim proxy As clsLizenzProxy = Nothing

        Ausfuehren(Sub() proxy = New clsLizenzProxy("FSVABS"),
                   Bei("frmOPTKonfiguration", Sub(frm)
                                                  Feld(frm, "txtSYSProxyServer").Text = strProxy
                                                  Feld(frm, "txtSYSProxyUser").Text = "planer"
                                                  Feld(frm, "txtSYSProxyPassword").Text = "geheim"
                                                  ' Both password boxes get the same value before
                                                  ' saving.
                                                  Feld(frm, "txtSYSProxyPassword2").Text = "geheim"
                                                  Klick(frm, "butSchreiben")
                                              End Sub))

        Assert.Equal(strProxy, proxy.ProxyServer)
        Assert.Equal("planer", proxy.ProxyUser)
        Assert.Equal("geheim", proxy.ProxyPassword)
        Assert.Equal("1", proxy.ProxyAuthType) ' a server entered with Anonymous selected switches to Basic
        ' Single also proves that saving wrote exactly one proxy row.
        Dim drProxy As DataRow = Abfrage("SELECT ProxyServer, ProxyPassword FROM vgProxy").Rows.Cast(Of DataRow).Single()
        Assert.Equal(strProxy, drProxy("ProxyServer"))
        Assert.NotEqual("geheim", drProxy("ProxyPassword")) ' stored encrypted
    End Sub

    <Fact>
    Public Sub Onlinetest_meldet_Verbindung_nicht_hergestellt()
        Vorbereiten()
        Dim strMeldung As String = ""
        Dim strMeldungProxy As String = ""

        Ausfuehren(Sub()
                       ' Using disposes the form after ShowDialog returns, which happens when the
                       ' last handler closes it.
                       Using frm As New frmZalveVanTesten
                           frm.ShowDialog()
                       End Using
                   End Sub,
                   Bei("frmZalveVanTesten", Sub(frm)
                                                Klick(frm, "butTab1Testen")
                                                ' The message is read right after the click, so the
                                                ' handlers expect the test to have finished by then.
                                                strMeldung = Feld(frm, "txtMeldung").Text
                                                ' The proxy button opens frmOPTKonfiguration, which
                                                ' the next handler fills in.
                                                Klick(frm, "butTab1Proxy")
                                            End Sub),
                   Bei("frmOPTKonfiguration", Sub(frm)
                                                  ' a proxy entered with an upper-case scheme
                                                  Feld(frm, "txtSYSProxyServer").Text = "HTTP://127.0.0.1:" & umgebung.Server.Port
                                                  ' After saving, control returns to the test form for
                                                  ' a second run that goes through the proxy.
                                                  Klick(frm, "butSchreiben")
                                              End Sub),
                   Bei("frmZalveVanTesten", Sub(frm)
                                                Klick(frm, "butTab1Testen")
                                                strMeldungProxy = Feld(frm, "txtMeldung").Text
                                                frm.Close()
                                            End Sub))

        ' The first run, with no proxy, must report a failed connection together with the server's
        ' version refusal.
        Assert.Contains("Die Verbindung mit dem RENBEDOR-Service konnte NICHT hergestellt werden.", strMeldung)
        Assert.Contains(LicenseServer.Server.CheckReaderVersionRefusal, strMeldung)
        ' The proxied run must return the same refusal, so the request reached the test server
        ' through the proxy.
        Assert.Contains(LicenseServer.Server.CheckReaderVersionRefusal, strMeldungProxy)
    End Sub

    <Fact>
    Public Sub Rechte_des_Datenordners_werden_angezeigt()
        Vorbereiten()
        Dim strPfad As String = ""
        Dim dtRechte As DataTable = Nothing

        Ausfuehren(Sub()
                       Using frm As New frmDBPfadACLTesten
                           frm.ShowDialog()
                       End Using
                   End Sub,
                   Bei("frmDBPfadACLTesten", Sub(frm)
                                                 ' Single throws unless the form has exactly one
                                                 ' label and exactly one grid.
                                                 strPfad = frm.Controls.OfType(Of Label)().Single().Text
                                                 dtRechte = CType(frm.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
                                                 frm.Close()
                                             End Sub))

        ' The data folder is the common application data folder plus the product key passed to
        ' every constructor here.
        Assert.Equal("Datenordner: " & Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\FSVABS", strPfad)
        ' The grid must list 22 permission rows.
        Assert.Equal(22, dtRechte.Rows.Count)
        ' The tests run as a user who may write there: as this host tells, not a Windows ACL.
        Assert.True(CBool(dtRechte.Select("Berechtigungen = 'Schreiben'").Single()("Zulassen")))
        ' Both Lesen and Schreiben must be allowed for the user running the tests.
        Assert.True(CBool(dtRechte.Select("Berechtigungen = 'Lesen'").Single()("Zulassen")))
    End Sub
End Class
