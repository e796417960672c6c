''' <summary>
''' Shows the activation data for a manual activation (set strAktivierungsdaten before showing),
''' so the user can pass them on to get the unlock code.
''' </summary>
Public Class frmInfoManuell
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is copied into the text box only in Load, so it must be set before the form is shown;
    ''' later changes are not displayed.
    ''' </summary>
    Public strAktivierungsdaten As String = ""

    Private lblInfo As New Label With {.Dock = DockStyle.Top, .Height = 40, .Padding = New Padding(8),
        .Text = "Bitte übermitteln Sie diese Aktivierungsdaten, um den Freischaltcode für die manuelle Aktivierung zu erhalten:"}
    Private txtAktivierungsdaten As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True,
        .ScrollBars = ScrollBars.Vertical, .Font = New Font("Verdana", 9.0!)}
    Private WithEvents butOK As New Button With {.Dock = DockStyle.Bottom, .Height = 32, .Text = "OK"}

    Public Sub New()
        Me.Icon = My.Resources.RENBEDORIcon
        Me.Text = "RENBEDOR Lizenz - Manuelle Aktivierung"
        Me.ClientSize = New Size(480, 240)
        ' The Fill text box is added first so that the label and button, which are laid out before
        ' it, keep their edges.
        Me.Controls.Add(txtAktivierungsdaten)
        Me.Controls.Add(lblInfo)
        Me.Controls.Add(butOK)
        ' The multiline box does not accept Return, so Enter presses OK and closes the form.
        Me.AcceptButton = butOK
    End Sub

    Private Sub frmInfoManuell_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAktivierungsdaten.Text = strAktivierungsdaten
    End Sub

    Private Sub butOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOK.Click
        Me.Close()
    End Sub
End Class
