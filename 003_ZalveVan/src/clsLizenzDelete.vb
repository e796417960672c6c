Imports System.IO

''' <summary>
''' Shows the deactivation wizard at construction. CurrentLizenzGeloescht is True only when the
''' wizard reports the status "Deaktiviert".
''' </summary>
Public Class clsLizenzDelete
    Implements IDisposable

    ''' <summary>
    ''' Set by the first Dispose call, so later calls skip disposing the tables.
    ''' </summary>
    Protected disposed As Boolean = False
    Private c_strAPPName As String = ""
    Private c_bolLizenzGeloescht As Boolean = False

    Public ReadOnly Property CurrentLizenzGeloescht As Boolean
        Get
            Return c_bolLizenzGeloescht
        End Get
    End Property

    ''' <summary>
    ''' The whole deactivation runs inside the constructor; with an empty app name nothing is shown
    ''' and CurrentLizenzGeloescht stays False.
    ''' </summary>
    Public Sub New(ByVal strAPPName As String)
        c_strAPPName = strAPPName

        If c_strAPPName <> "" Then
            Call Connect()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Me.disposed Then
            Try
                ' dtProxy and dtLizenzen are shared variables, not fields of this class; if
                ' Connect returned before assigning them, this call may throw, and the empty Catch
                ' absorbs it so Dispose itself does not fail.
                dtProxy.Dispose()
                dtLizenzen.Dispose()
            Catch ex As Exception
            End Try
        End If
        Me.disposed = True
        GC.SuppressFinalize(Me)
    End Sub

    Private Sub Connect()
        ' The path and both connection strings go into shared variables, not into this object.
        strSYSDBPfad = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & c_strAPPName
        strConnectionRead = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<db-password>'" & ";Jet OLEDB:Database Locking Mode=0;Mode=Read|Share Exclusive;Data Source='" & strSYSDBPfad & "\" & "RENBEDORLic.fgd" & "';"
        strConnectionWrite = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<db-password>'" & ";Jet OLEDB:Database Locking Mode=0;Data Source='" & strSYSDBPfad & "\" & "RENBEDORLic.fgd" & "';"

        ' Like clsLizenzRenew, this never creates the database: without it there is nothing to delete.
        If Not File.Exists(strSYSDBPfad & "\" & "RENBEDORLic.fgd") Then Return

        strSYSMachineID = GetMachineID()
        dtProxy = New DataTable
        dtLizenzen = New DataTable

        Dim frm As New frmLizenzAssistentLoeschen
        ' The wizard gets this very object and writes its outcome into Status, which is read after
        ' ShowDialog returns; any status other than "Deaktiviert", for example "Close", leaves the
        ' result False.
        Dim aktLizenzPur As New clsLizenzPur("", "", "", "", "")
        frm.bolStart = True
        frm.aktLizenzPur = aktLizenzPur
        frm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        frm.MaximizeBox = False
        frm.MinimizeBox = False
        frm.ShowInTaskbar = True
        frm.ControlBox = False
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.TopMost = True
        frm.ShowDialog()

        If aktLizenzPur.Status = "Deaktiviert" Then
            c_bolLizenzGeloescht = True
        End If
    End Sub

End Class
