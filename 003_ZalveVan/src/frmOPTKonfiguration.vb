''' <summary>
''' Lets the user view and edit the proxy settings (server, user, password, domain, authentication
''' type), which are held in shared global variables and stored in the vgProxy table. On load, the
''' authentication combo box is filled first. Then ProxyDatenlesen refreshes the globals and they
''' are copied into the controls, while bolAufbau keeps the change handlers quiet. Each later edit
''' turns the changed control red and enables the save button. Saving checks that both password
''' entries match, writes the first vgProxy row (or a new one) and copies the saved values back into
''' the globals. The password is stored encrypted with strEncrypt and shown decrypted with
''' strDecrypt.
''' </summary>
Public Class frmOPTKonfiguration

   Public WithEvents EAR As EmbeddedAssemblyResolverClass = New EmbeddedAssemblyResolverClass
   Dim intArt As Integer
   ''' <summary>
   ''' True only while the form is being filled, so the TextChanged and SelectedIndexChanged
   ''' handlers ignore these programmatic changes instead of marking fields red and enabling save.
   ''' </summary>
   Private bolAufbau As Boolean

   Public Sub New()

       ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
       InitializeComponent()

       ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
       Me.Icon = My.Resources.RENBEDORIcon

   End Sub

   ''' <summary>
   ''' Reloads the globals through ProxyDatenlesen and copies them into the controls; it must run
   ''' after DropDownFill, because selecting the authentication type by value needs the combo to be
   ''' bound already.
   ''' </summary>
   Private Sub Datenlesen()

       Dim strPW As String
       Try

           'Daten lesen
           ProxyDatenlesen()

           'Daten übertragen
           txtSYSProxyServer.Text = strSYSProxyServer
           txtSYSProxyUser.Text = strSYSProxyUser
           strPW = strSYSProxyPassword
           ' Only a non-empty stored password is decrypted; an empty one is shown as empty.
           If strPW <> "" Then
               strPW = strDecrypt(strPW)
           End If
           txtSYSProxyPassword.Text = strPW
           ' Both password boxes get the same text, so the match check in Datenschreiben passes
           ' unless the user edits only one of them.
           txtSYSProxyPassword2.Text = txtSYSProxyPassword.Text
           txtSYSProxyDomain.Text = strSYSProxyDomain
           cmbAuthentifizierungstyp.SelectedValue = CInt(strSYSProxyAuthType)

       Catch exc As System.ArgumentException

       Catch exc As Exception

           ' Any other failure only shows the exception type name, and the controls filled so far
           ' keep their values.
           MsgBox(exc.GetType.ToString)

       Finally

       End Try

   End Sub
   ''' <summary>
   ''' Builds an in-memory table that pairs each numeric code with a display name and binds the
   ''' combo to it, so SelectedValue gives the code stored in ProxyAuthType (0 Anonymous, 1 Basic, 2
   ''' Negotiate, 3 Ntlm, 4 Digest, 9 Kerberos).
   ''' </summary>
   Sub DropDownFill()


       Dim dsLoaded As DataSet = New System.Data.DataSet
       Dim dr As DataRow
       Dim dtDataTable As DataTable
       Dim dvDataView As DataView

       dsLoaded.Tables.Add("tabAuthType")
       dsLoaded.Tables("tabAuthType").Columns.Add("intAuthType", System.Type.GetType("System.Int32"))
       dsLoaded.Tables("tabAuthType").Columns.Add("strAuthType", System.Type.GetType("System.String"))
       dr = dsLoaded.Tables("tabAuthType").NewRow
       ' The row is added to the table first; its fields are then set between BeginEdit and
       ' EndEdit on the already attached row.
       dsLoaded.Tables("tabAuthType").Rows.Add(dr)
       dr.BeginEdit()
       dr("intAuthType") = 0
       dr("strAuthType") = "Anonymous"
       dr.EndEdit()
       dr = dsLoaded.Tables("tabAuthType").NewRow
       dsLoaded.Tables("tabAuthType").Rows.Add(dr)
       dr.BeginEdit()
       dr("intAuthType") = 1
       dr("strAuthType") = "Basic"
       dr.EndEdit()
       dr = dsLoaded.Tables("tabAuthType").NewRow
       dsLoaded.Tables("tabAuthType").Rows.Add(dr)
       dr.BeginEdit()
       dr("intAuthType") = 2
       dr("strAuthType") = "Negotiate"
       dr.EndEdit()
       dr = dsLoaded.Tables("tabAuthType").NewRow
       dsLoaded.Tables("tabAuthType").Rows.Add(dr)
       dr.BeginEdit()
       dr("intAuthType") = 3
       dr("strAuthType") = "Ntlm"
       dr.EndEdit()
       dr = dsLoaded.Tables("tabAuthType").NewRow
       dsLoaded.Tables("tabAuthType").Rows.Add(dr)
       dr.BeginEdit()
       dr("intAuthType") = 4
       dr("strAuthType") = "Digest"
       dr.EndEdit()
       dr = dsLoaded.Tables("tabAuthType").NewRow
       dsLoaded.Tables("tabAuthType").Rows.Add(dr)
       dr.BeginEdit()
       dr("intAuthType") = 9
       dr("strAuthType") = "Kerberos"
       dr.EndEdit()

       dtDataTable = dsLoaded.Tables("tabAuthType")

       'Reihenfolge festlegen
       dvDataView = dtDataTable.DefaultView
       ' Sorting by name changes only the display order (Anonymous, Basic, Digest, Kerberos,
       ' Negotiate, Ntlm); each entry keeps its code, and binding to the view at the next step is
       ' what makes the sort show.
       dvDataView.Sort = "strAuthType"

       'Combo mit Werten füllen
       cmbAuthentifizierungstyp.Items.Clear()
       cmbAuthentifizierungstyp.DataSource = dvDataView
       cmbAuthentifizierungstyp.DisplayMember = "strAuthType"
       cmbAuthentifizierungstyp.ValueMember = "intAuthType"
       ' Starts on Anonymous (code 0); Datenlesen then replaces this with the stored type.
       cmbAuthentifizierungstyp.SelectedValue = 0


   End Sub

   ''' <summary>
   ''' Returns True only after the database update succeeds; every early exit (password mismatch,
   ''' failed open, failed read, failed update) leaves the default False, so butSchreiben_Click
   ''' keeps the form open.
   ''' </summary>
   Private Function Datenschreiben() As Boolean

       Dim conData As System.Data.OleDb.OleDbConnection
       Dim adpData As System.Data.OleDb.OleDbDataAdapter
       Dim cmdData As System.Data.OleDb.OleDbCommand
       Dim strSQL As String
       Dim drData As DataRow
       Dim dtData As DataTable
       Dim bolReturn As Boolean = False


       If txtSYSProxyPassword.Text <> txtSYSProxyPassword2.Text Then

           MsgBox("Die Passwörter sind nicht ident!", MsgBoxStyle.Critical)
           txtSYSProxyPassword.Focus()
           Exit Function

       End If

       'Connect mit Datenbank erstellen
       conData = New System.Data.OleDb.OleDbConnection(strConnectionWrite)
       Try
           conData.Open()
       Catch exc As Exception
           conData.Dispose()
           Exit Function
       Finally
       End Try

       ' The globals are cleared only after the connection has opened, so a failed open leaves
       ' them untouched; if a later step fails, ProxyDatenlesen reloads them from the database.
       strSYSProxyServer = ""
       strSYSProxyUser = ""
       strSYSProxyPassword = ""
       strSYSProxyDomain = ""
       strSYSProxyAuthType = 0

       'Ein Datatable erstellen        
       dtData = New DataTable

       'SQL-String vorbereiten
       strSQL = "SELECT IDProxy, ProxyServer, ProxyUser, ProxyPassword, ProxyDomain, ProxyAuthType"
       strSQL = strSQL & " FROM vgProxy"

       'Command mit dem Connect verbinden
       cmdData = New System.Data.OleDb.OleDbCommand(strSQL, conData)

       'Die Daten's Recordset in das Datatable holen        
       Try
           adpData = New System.Data.OleDb.OleDbDataAdapter(cmdData)
           adpData.Fill(dtData)
           adpData.Dispose()
           cmdData.Dispose()
       Catch exc As Exception
           MsgBox(exc.Message, MsgBoxStyle.Critical)
           conData.Close()
           conData.Dispose()
           ProxyDatenlesen()
           Exit Function
       Finally
           adpData.Dispose()
           cmdData.Dispose()
       End Try

       'Falls eine Zeile vorhanden ist, in der Zeile die aktuellen Werte speichern 
       If dtData.Rows.Count > 0 Then
           ' Only the first row is used, so the table is treated as one configuration; if the
           ' table is empty, a new row gets a fresh GUID string as its IDProxy.
           drData = dtData.Rows(0)
       Else
           drData = dtData.NewRow()
           drData("IDProxy") = System.Guid.NewGuid.ToString
           dtData.Rows.Add(drData)
       End If

       drData("ProxyServer") = txtSYSProxyServer.Text
       drData("ProxyUser") = txtSYSProxyUser.Text
       ' An empty password is stored as an empty string rather than encrypted, which matches the
       ' empty check in Datenlesen.
       If txtSYSProxyPassword.Text <> "" Then
           drData("ProxyPassword") = strEncrypt(txtSYSProxyPassword.Text)
       Else
           drData("ProxyPassword") = ""
       End If
       drData("ProxyDomain") = txtSYSProxyDomain.Text
       ' SelectedValue is the integer code from DropDownFill, not the display text.
       drData("ProxyAuthType") = cmbAuthentifizierungstyp.SelectedValue

       'Auch in globale Variablen übertragen
       strSYSProxyServer = drData("ProxyServer")
       strSYSProxyUser = drData("ProxyUser")
       strSYSProxyPassword = drData("ProxyPassword")
       If strSYSProxyPassword <> "" Then
           strSYSProxyPassword = strDecrypt(strSYSProxyPassword)
       End If
       strSYSProxyDomain = drData("ProxyDomain")
       strSYSProxyAuthType = CShort(drData("ProxyAuthType"))

       'SQL-String vorbereiten
       strSQL = "SELECT IDProxy, ProxyServer, ProxyUser, ProxyPassword, ProxyDomain, ProxyAuthType"
       strSQL = strSQL & " FROM vgProxy"

       'Die Daten in der Datenbank speichern
       Try
           adpData = New System.Data.OleDb.OleDbDataAdapter(strSQL, conData)
           ' The command builder derives INSERT and UPDATE statements from this SELECT, matching
           ' rows by the key column IDProxy; Update then sends an INSERT for a newly added row or
           ' an UPDATE for the changed existing one.
           Dim builder As System.Data.OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(adpData)
           adpData.InsertCommand = builder.GetInsertCommand()
           adpData.UpdateCommand = builder.GetUpdateCommand()
           adpData.Update(dtData)
           dtData.AcceptChanges()
           builder.Dispose()
           adpData.Dispose()
       Catch exc As Exception
           MsgBox(exc.Message, MsgBoxStyle.Critical)
           conData.Close()
           conData.Dispose()
           ' After a failed save the globals, which were cleared above, are reloaded from the
           ' database, so they do not hold half-applied values.
           ProxyDatenlesen()
           Exit Function
       Finally
       End Try

       'Connect mit Datenbank beenden
       conData.Close()
       conData.Dispose()

       bolReturn = True

       Datenschreiben = bolReturn

   End Function

   Private Sub frmOPTKonfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

       ' Set before filling and reset afterwards, so the programmatic changes made by DropDownFill
       ' and Datenlesen don't count as user edits.
       bolAufbau = True

       DropDownFill()
       Datenlesen()

       bolAufbau = False

   End Sub

   Private Sub butSchreiben_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSchreiben.Click
       ' The form closes only when the save reports success; on failure it stays open with the
       ' user's input still in place.
       If Datenschreiben() = True Then
           Me.Close()
       End If
   End Sub

   Private Sub butBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBeenden.Click
       Me.Close()
   End Sub

   Private Sub txtSYSProxyServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSYSProxyServer.TextChanged
       If Not bolAufbau Then
           txtSYSProxyServer.ForeColor = Color.Red
           butSchreiben.Enabled = True
           If txtSYSProxyServer.Text <> "" Then
               ' Entering a server while Anonymous (0) is selected switches the type to Basic (1);
               ' this fires the combo handler, which clears nothing because the new value is not
               ' 0.
               If cmbAuthentifizierungstyp.SelectedValue = 0 Then
                   cmbAuthentifizierungstyp.SelectedValue = 1
               End If
           End If
       End If
   End Sub

   Private Sub txtSYSProxyUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSYSProxyUser.TextChanged
       If Not bolAufbau Then
           txtSYSProxyUser.ForeColor = Color.Red
           butSchreiben.Enabled = True
       End If
   End Sub

   Private Sub txtSYSProxyPassword2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSYSProxyPassword2.TextChanged
       If Not bolAufbau Then
           txtSYSProxyPassword2.ForeColor = Color.Red
           butSchreiben.Enabled = True
       End If
   End Sub

   Private Sub txtSYSProxyPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSYSProxyPassword.TextChanged
       If Not bolAufbau Then
           txtSYSProxyPassword.ForeColor = Color.Red
           butSchreiben.Enabled = True
       End If
   End Sub

   Private Sub txtSYSProxyDomain_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSYSProxyDomain.TextChanged
       If Not bolAufbau Then
           txtSYSProxyDomain.ForeColor = Color.Red
           butSchreiben.Enabled = True
       End If
   End Sub

   Private Sub cmbAuthentifizierungstyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAuthentifizierungstyp.SelectedIndexChanged
       If Not bolAufbau Then
           sender.ForeColor = Color.Red
           butSchreiben.Enabled = True
           ' Choosing Anonymous (0) clears user, both passwords and domain; each field whose text
           ' actually changes fires its own TextChanged handler and turns red.
           If cmbAuthentifizierungstyp.SelectedValue = 0 Then
               txtSYSProxyUser.Text = ""
               txtSYSProxyPassword.Text = ""
               txtSYSProxyPassword2.Text = ""
               txtSYSProxyDomain.Text = ""
           End If
       End If
   End Sub
End Class
