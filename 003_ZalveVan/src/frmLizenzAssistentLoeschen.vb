' Lets the user deactivate the locally stored license. A timer started on load reads the license
' table through the read connection and shows the first row's name, place and masked key. On
' request it sends that row's values to the FSV service. Only when the service confirms are the
' matching rows deleted through the write connection and the shared license object marked
' deactivated before the form closes. The caller must set aktLizenzPur before showing the form and
' reads its Status afterwards: "Deaktiviert" on success, or "Close" if Status was still empty when
' the form closed.
Option Strict Off
Option Explicit On

Imports System.Security.AccessControl
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Resources

Public Class frmLizenzAssistentLoeschen
    Public WithEvents EAR As EmbeddedAssemblyResolverClass = New EmbeddedAssemblyResolverClass
    Public bolStart As Boolean
    ''' <summary>
    ''' Shared with the caller and used as the result channel. It must not be Nothing, because both
    ''' FormClosing and a successful deactivation write to it.
    ''' </summary>
    Public aktLizenzPur As clsLizenzPur

    Dim bolAufbau As Boolean
    Dim bolFirstTime As Boolean = True
    ''' <summary>
    ''' Holds the rows loaded by MakeLizenzListe. Only row 0 is ever used, both for display and as
    ''' the source of the values sent for deactivation.
    ''' </summary>
    Dim dtLocalUpdateLizenzenListe As New DataTable

    Dim strLocalIDLizenz As String

    Dim bolPfadSelbstErzeugt As Boolean = False

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Icon = My.Resources.FSVIcon
    End Sub

    ''' <summary>
    ''' Loading is deferred to the first tick so the form can appear before the database is read.
    ''' The flag plus Stop keeps a tick that is already queued from loading the list twice.
    ''' </summary>
    Private Sub timStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStart.Tick
        If bolFirstTime Then
            bolFirstTime = False

            timStart.Stop()
            timStart.Enabled = False

            MakeLizenzListe()
        End If
    End Sub

    Private Sub frmLizenzAssistentLoeschen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        timStart.Enabled = True
        timStart.Start()
    End Sub


    ''' <summary>
    ''' A status set earlier, such as "Deaktiviert" after a successful deactivation, is kept. Only a
    ''' still-empty status is turned into "Close", so the caller can tell a cancelled dialog from a
    ''' finished one.
    ''' </summary>
    Private Sub frmLizenzAssistentLoeschen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If aktLizenzPur.Status = "" Then
            aktLizenzPur.Status = "Close"
        End If
    End Sub

    ''' <summary>
    ''' Reloads the license table into the cached DataTable and fills the three text boxes from its
    ''' first row. DBNull columns show as empty text.
    ''' </summary>
    Sub MakeLizenzListe()
        Dim cmdLesen As OleDbCommand
        Dim daLesen As OleDbDataAdapter

        Dim conPfad As OleDbConnection
        Dim strSQL As String
        Dim rowLizenzen As DataRow

        ' With no read connection string the form stays as designed and the table stays empty, so
        ' the deactivate button then does nothing.
        If strConnectionRead = "" Then Exit Sub

        conPfad = New OleDbConnection(strConnectionRead)
        Try
            conPfad.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
            conPfad.Dispose()
            Exit Sub
        End Try

        ' The old table is replaced rather than refilled, so rows from an earlier load cannot pile
        ' up.
        dtLocalUpdateLizenzenListe.Dispose()
        dtLocalUpdateLizenzenListe = New DataTable

        Try
            strSQL = "SELECT IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung"
            strSQL = strSQL & " FROM staLizenzen"
            ' Because of this ordering, row 0 and therefore the license shown and deactivated is
            ' the one with the lowest Lizenznummer.
            strSQL = strSQL & " ORDER BY Lizenznummer"
            cmdLesen = New OleDbCommand(strSQL, conPfad)
            daLesen = New OleDbDataAdapter(cmdLesen)
            daLesen.Fill(dtLocalUpdateLizenzenListe)
            daLesen.Dispose()
            cmdLesen.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            daLesen.Dispose()
            cmdLesen.Dispose()
        End Try

        ' An empty table leaves the text boxes unchanged.
        If dtLocalUpdateLizenzenListe.Rows.Count > 0 Then
            rowLizenzen = dtLocalUpdateLizenzenListe.Rows(0)

            If Not IsDBNull(rowLizenzen.Item("Name")) Then
                txtTab1Name.Text = rowLizenzen.Item("Name")
            Else
                txtTab1Name.Text = ""
            End If

            If Not IsDBNull(rowLizenzen.Item("Ort")) Then
                txtTab1Ort.Text = rowLizenzen.Item("Ort")
            Else
                txtTab1Ort.Text = ""
            End If

            If Not IsDBNull(rowLizenzen.Item("Lizenzkey")) Then
                ' The box shows the display form returned by MakeLizenzAnzeigeMask, while Tag
                ' keeps the raw key as read from the database.
                txtTab1Lizenzkey.Text = MakeLizenzAnzeigeMask(rowLizenzen.Item("Lizenzkey"))
                txtTab1Lizenzkey.Tag = rowLizenzen.Item("Lizenzkey")
            Else
                txtTab1Lizenzkey.Text = ""
                txtTab1Lizenzkey.Tag = ""
            End If
        End If

        conPfad.Close()
        conPfad.Dispose()
    End Sub

    Private Sub butTab1Proxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Proxy.Click
        Dim frmProxy As New frmOPTKonfiguration

        frmProxy.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        frmProxy.MaximizeBox = False
        frmProxy.MinimizeBox = False
        frmProxy.ShowInTaskbar = False
        frmProxy.ControlBox = False

        frmProxy.StartPosition = FormStartPosition.CenterParent
        frmProxy.ShowDialog(Me)

        ' Runs only after the modal dialog returns, so the proxy data is read again once the
        ' configuration dialog has closed.
        ProxyDatenlesen()
    End Sub

    Private Sub butTab2Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab2Abbruch.Click
        aktLizenzPur.Status = "Close"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes the values from the cached row, not from the text boxes, so the masked display text
    ''' never reaches the service. Null columns are sent as empty strings.
    ''' </summary>
    Private Sub butTab2Aktivieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab2Aktivieren.Click
        Dim rowLizenzen As DataRow

        Dim strName As String
        Dim strOrt As String
        Dim strLizenzkey As String
        Dim strRegistrierung As String
        Dim strFreischaltung As String

        strName = ""
        strOrt = ""
        strLizenzkey = ""
        strRegistrierung = ""
        strFreischaltung = ""

        If dtLocalUpdateLizenzenListe.Rows.Count > 0 Then
            rowLizenzen = dtLocalUpdateLizenzenListe.Rows(0)

            If Not IsDBNull(rowLizenzen.Item("Name")) Then
                strName = rowLizenzen.Item("Name")
            End If

            If Not IsDBNull(rowLizenzen.Item("Ort")) Then
                strOrt = rowLizenzen.Item("Ort")
            End If

            If Not IsDBNull(rowLizenzen.Item("Lizenzkey")) Then
                strLizenzkey = rowLizenzen.Item("Lizenzkey")
            End If

            If Not IsDBNull(rowLizenzen.Item("Registrierung")) Then
                strRegistrierung = rowLizenzen.Item("Registrierung")
            End If

            If Not IsDBNull(rowLizenzen.Item("Freischaltung")) Then
                strFreischaltung = rowLizenzen.Item("Freischaltung")
            End If

            MakeDeAktivieren(strName, strOrt, strLizenzkey, strRegistrierung, strFreischaltung)
        End If
    End Sub

    ''' <summary>
    ''' Asks the FSV service to deactivate the license. Only when it returns True are the local rows
    ''' removed and the result stored in aktLizenzPur. Any exception from the call is reported as a
    ''' connection problem and ends the method with nothing changed.
    ''' </summary>
    Private Sub MakeDeAktivieren(ByVal strName As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierung As String, ByVal strFreischaltung As String)
        Me.Cursor = Cursors.WaitCursor

        Dim bolAct As Boolean = False
        Dim serService As FSVService = New FSVService

        Try
            bolAct = serService.DeAktivateAppLicense(strName, strOrt, strLizenzkey, strRegistrierung, strFreischaltung)
            Me.Cursor = Cursors.Default
            serService.Dispose()
        Catch ex As Exception
            MsgBox("Die Verbindung mit dem FSV-Service konnte nicht hergestellt werden." & vbCrLf & vbCrLf & _
                   "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen." & vbCrLf & vbCrLf & _
                   "Falls Sie ein Firewall verwenden, überprüfen Sie bitte die Einstellungen.", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            serService.Dispose()
            Exit Sub
        End Try


        ' The fields are cleared as soon as the service confirms. If the local write then fails,
        ' its error has already been shown and the form stays open with empty fields.
        If bolAct Then
            Dim strSeriennummer As String = ""

            txtTab1Name.Text = ""
            txtTab1Ort.Text = ""
            txtTab1Lizenzkey.Text = ""

            If Datenschreiben(strSYSDBPfad, strName, strOrt, strLizenzkey, strRegistrierung, strFreischaltung) Then
                MsgBox("Die Lizenz wurde deaktiviert!", MsgBoxStyle.Information)

                aktLizenzPur.Name = ""
                aktLizenzPur.Ort = ""
                aktLizenzPur.Lizenzkey = ""
                ' After removal the shared object is reset to an empty single-seat license and
                ' flagged "Deaktiviert", which FormClosing leaves untouched.
                aktLizenzPur.Lizenzart = "Einzel"
                aktLizenzPur.Status = "Deaktiviert"

                Me.Cursor = Cursors.Default

                Me.Close()
            End If
        Else
            ' A False result from the service leaves both the local data and aktLizenzPur
            ' unchanged.
            MsgBox("Die Lizenz konnte nicht deaktiviert werden!", MsgBoxStyle.Critical)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes from staLizenzen every row whose key, registration and activation values equal the
    ''' given ones, then returns True. It returns False after showing the error if reading or
    ''' writing fails.
    ''' </summary>
    Private Function Datenschreiben(ByVal strOrgPfad As String, _
                                    ByVal strName As String, _
                                    ByVal strOrt As String, _
                                    ByVal strLizenzkey As String, _
                                    ByVal strRegistrierung As String, _
                                    ByVal strFreischaltung As String) As Boolean

        Dim cmdLesen As OleDbCommand
        Dim dbBefehlbuilder As OleDbCommandBuilder
        Dim daLesen As OleDbDataAdapter

        Dim conPfad As OleDbConnection
        Dim strSQL As String

        Dim bolBack As Boolean = False
        Dim tblLocal As New DataTable
        Dim strFilter As String

        Dim rowLocalFilter() As DataRow
        Dim roRow As DataRow

        ' Uses the write connection string. The connection is opened twice, first to read and then
        ' to write back, and is closed in between.
        conPfad = New OleDbConnection(strConnectionWrite)
        Try
            conPfad.Open()
            tblLocal.Dispose()
            tblLocal = New DataTable

            strSQL = "SELECT IDLizenzen, Lizenznummer, Lizenzkey, Registrierung, Freischaltung"
            strSQL = strSQL & " FROM staLizenzen"
            cmdLesen = New OleDbCommand(strSQL, conPfad)
            daLesen = New OleDbDataAdapter(cmdLesen)
            daLesen.Fill(tblLocal)
            daLesen.Dispose()
            cmdLesen.Dispose()

            conPfad.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            If daLesen IsNot Nothing Then daLesen.Dispose()
            If cmdLesen IsNot Nothing Then cmdLesen.Dispose()
            conPfad.Close()
            conPfad.Dispose()
            Return bolBack
        Finally
        End Try

        ' Single quotes are doubled for the DataTable filter syntax. For example, a key A'B
        ' becomes Lizenzkey='A''B'. All three columns must match, so a row differing in any one of
        ' them survives.
        strFilter = "Lizenzkey='" & Replace(strLizenzkey, "'", "''") & "' AND Registrierung='" & Replace(strRegistrierung, "'", "''") & "' AND Freischaltung='" & Replace(strFreischaltung, "'", "''") & "'"
        rowLocalFilter = tblLocal.Select(strFilter, "")

        For Each roRow In rowLocalFilter
            ' Delete only marks each row as Deleted, so the following Update finds them and sends
            ' the deletions to the database.
            roRow.Delete()
        Next

        Try
            conPfad.Open()

            strSQL = "SELECT IDLizenzen, Lizenznummer, Lizenzkey, Registrierung, Freischaltung"
            strSQL = strSQL & " FROM staLizenzen"
            daLesen = New OleDbDataAdapter(strSQL, conPfad)
            ' The command builder attached to the adapter supplies the DELETE statements for the
            ' marked rows during Update. The insert and update commands set here have no rows to
            ' act on.
            dbBefehlbuilder = New OleDbCommandBuilder(daLesen)
            daLesen.InsertCommand = dbBefehlbuilder.GetInsertCommand
            daLesen.UpdateCommand = dbBefehlbuilder.GetUpdateCommand
            daLesen.Update(tblLocal)
            ' Marks the local table as matching the database after the write has gone through.
            tblLocal.AcceptChanges()

            conPfad.Close()
        Catch ex As Exception
            If dbBefehlbuilder IsNot Nothing Then dbBefehlbuilder.Dispose()
            daLesen.Dispose()
            conPfad.Close()
            conPfad.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return bolBack
        Finally
        End Try

        conPfad.Dispose()
        bolBack = True

        Return bolBack
    End Function
End Class
