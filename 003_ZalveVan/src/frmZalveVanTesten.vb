' A form that tests whether the RENBEDOR web service can be reached. On load it starts a timer
' whose first tick stops the timer, shows and enables the "Lizenzkey" tab and focuses the cancel
' button. The test button calls CheckReaderVersion(4) on the service and decrypts the returned
' version and path with strClientInfoDecrypt from modCryptString. txtMeldung receives a timestamp,
' then either a success message or a failure message with the exception text. The proxy button
' shows a borderless configuration dialog modally and then calls ProxyDatenlesen.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinEditors
Imports ZalveVan.RENBEDORService3


Public Class frmZalveVanTesten

#Region "Erzeugen der einzelnen Klassen aus den Libraries in einem Objekt"

    Public WithEvents EAR As New EmbeddedAssemblyResolverClass

#End Region

    Private bolAufbau As Boolean
    ''' <summary>
    ''' Starts True so the tab setup in timStart_Tick runs only on the first tick.
    ''' </summary>
    Private bolFirstTime As Boolean = True
    Public bolStart As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Icon = My.Resources.RENBEDORIcon
    End Sub

    ''' <summary>
    ''' The tab setup is done from the timer, so it runs after the Load handler has returned.
    ''' </summary>
    Private Sub timStart_Tick(sender As System.Object, e As System.EventArgs) Handles timStart.Tick
        If bolFirstTime = True Then
            bolFirstTime = False

            ' Stopping and disabling the timer here, together with clearing the flag, means no
            ' further ticks arrive.
            timStart.Stop()
            timStart.Enabled = False

            ' ResumeLayout below is still reached when the tab lookup throws, because the Catch
            ' swallows the exception.
            Me.SuspendLayout()

            Try
                Me.tabGesamt.Tabs.Item("Lizenzkey").Visible = True
                Me.tabGesamt.Tabs.Item("Lizenzkey").Enabled = True

                Me.butTab1Abbruch.Select()
                ' Processes pending window messages so the tab change and the focus take effect
                ' right away.
                Application.DoEvents()
            Catch ex As Exception
                'Ist aufgetreten, wenn der Name aus imagelist.keys nicht stimmt...
            End Try

            Me.ResumeLayout()
        End If

    End Sub

    Private Sub frmZalveVanTesten_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        timStart.Enabled = True
        timStart.Start()
    End Sub

    Private Sub frmZalveVanTesten_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub butTab1Proxy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butTab1Proxy.Click
        Dim frmProxy As New frmOPTKonfiguration
        frmProxy.FormBorderStyle = FormBorderStyle.None
        frmProxy.MaximizeBox = False
        frmProxy.MinimizeBox = False
        frmProxy.ShowInTaskbar = False
        frmProxy.ControlBox = False
        frmProxy.StartPosition = FormStartPosition.CenterParent
        ' ShowDialog blocks until the dialog closes, so ProxyDatenlesen runs only after the user
        ' has left the configuration.
        frmProxy.ShowDialog(Me)

        Call ProxyDatenlesen()

    End Sub

    Private Sub butTab1Abbruch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butTab1Abbruch.Click
        Me.Close()
    End Sub

    Private Sub butTab1Testen_Click(sender As Object, e As System.EventArgs) Handles butTab1Testen.Click
        Call ReaderVersionDatenlesen()
    End Sub

    Private Sub ReaderVersionDatenlesen()
        Dim strFileName As String
        Dim lonFileSize As Long
        Dim strVersion As String

        ' Assigning instead of appending clears the previous test's output, so each run starts
        ' with a fresh timestamp.
        txtMeldung.Text = Now.ToShortDateString & " " & Now.ToLongTimeString & vbCrLf & vbCrLf

        Dim bolAbbruch As Boolean = False
        Dim objServiceAuskunft As RENBEDORService = Nothing
        Dim objReaderVersionRueck As ReaderVersion

        Me.Cursor = Cursors.WaitCursor

        ' An exception from creating the service, from the call or from decrypting the reply is
        ' caught below, so a failed decrypt is also reported as a failed connection.
        Try
            objServiceAuskunft = New RENBEDORService
            objReaderVersionRueck = objServiceAuskunft.CheckReaderVersion(4)
            strVersion = strClientInfoDecrypt(objReaderVersionRueck.strVersion)
            strFileName = strClientInfoDecrypt(objReaderVersionRueck.strPfad)
            lonFileSize = objReaderVersionRueck.dblFileSize

        Catch ex As Exception
            txtMeldung.Text &= "Die Verbindung mit dem RENBEDOR-Service konnte NICHT hergestellt werden." & vbCrLf & vbCrLf
            txtMeldung.Text &= "Aufgerufenes SOAP-Service (Port 80): http://www.lizenzdienst.example/Service3/Service3.asmx" & vbCrLf & vbCrLf
            txtMeldung.Text &= ex.Message

            objServiceAuskunft.Dispose()

            bolAbbruch = True
        End Try

        ' The success line is added only when nothing in the Try block threw.
        If bolAbbruch = False Then
            txtMeldung.Text &= "Die Verbindung mit dem RENBEDOR-Service wurde erfolgreich hergestellt." & vbCrLf & vbCrLf
        End If

        ' The cursor is reset on both the success path and the failure path.
        Me.Cursor = Cursors.Default
    End Sub

End Class
