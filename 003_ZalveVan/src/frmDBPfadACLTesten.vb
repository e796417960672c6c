''' <summary>
''' Shows which rights the current user has on the data folder of the licence database
''' (strSYSDBPfad, set when the licence was checked at start).
''' </summary>
Public Class frmDBPfadACLTesten
    Inherits System.Windows.Forms.Form

    Private lblPfad As New Label With {.Dock = DockStyle.Top, .Height = 40, .Padding = New Padding(8)}
    Private dgRechte As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private WithEvents butSchliessen As New Button With {.Dock = DockStyle.Bottom, .Height = 32, .Text = "Schließen"}

    Public Sub New()
        Me.Icon = My.Resources.RENBEDORIcon
        Me.Text = "RENBEDOR Lizenz - Zugriffsrechte Datenordner"
        Me.ClientSize = New Size(480, 560)
        ' Docking is laid out from the last added control back to the first, so the button and
        ' label claim their edges first and the grid, added first, fills what is left.
        Me.Controls.Add(dgRechte)
        Me.Controls.Add(lblPfad)
        Me.Controls.Add(butSchliessen)
    End Sub

    Private Sub frmDBPfadACLTesten_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aktRights As AccessRightsDetail
        Dim dtRechte As New DataTable

        ' This is read at Load, so the form shows the folder that strSYSDBPfad names when it
        ' opens.
        aktRights = CheckAccountRights(strSYSDBPfad)
        lblPfad.Text = "Datenordner: " & strSYSDBPfad
        ' A non-empty strMeldung from CheckAccountRights appears on a second line under the path;
        ' the table is still built and bound.
        If aktRights.strMeldung <> "" Then
            lblPfad.Text &= vbCrLf & aktRights.strMeldung
        End If

        MakeAccountRightsTable(aktRights, dtRechte)
        dgRechte.DataSource = dtRechte
    End Sub

    Private Sub butSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSchliessen.Click
        Me.Close()
    End Sub
End Class
