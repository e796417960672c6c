Imports System.IO

''' <summary>
''' Shows the proxy settings dialog at construction and then exposes the stored proxy settings;
''' ProxyAuthType is the number of the authentication type as text ("0" is Anonymous).
''' </summary>
Public Class clsLizenzProxy
    Implements IDisposable

    Protected disposed As Boolean = False
    Private c_strAPPName As String = ""

    Public ReadOnly Property ProxyServer As String = ""
    Public ReadOnly Property ProxyUser As String = ""
    Public ReadOnly Property ProxyPassword As String = ""
    Public ReadOnly Property ProxyAuthType As String = "0"

    Public Sub New(ByVal strAPPName As String)
        c_strAPPName = strAPPName

        If c_strAPPName <> "" Then
            Call Connect()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Me.disposed Then
            Try
                dtProxy.Dispose()
            Catch ex As Exception
            End Try
        End If
        Me.disposed = True
        GC.SuppressFinalize(Me)
    End Sub

    Private Sub Connect()
        strSYSDBPfad = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & c_strAPPName
        strConnectionRead = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<db-password>'" & ";Jet OLEDB:Database Locking Mode=0;Mode=Read|Share Exclusive;Data Source='" & strSYSDBPfad & "\" & "RENBEDORLic.fgd" & "';"
        strConnectionWrite = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<db-password>'" & ";Jet OLEDB:Database Locking Mode=0;Data Source='" & strSYSDBPfad & "\" & "RENBEDORLic.fgd" & "';"

        ' The settings live in the licence database, which only clsLizenzStart creates.
        If Not File.Exists(strSYSDBPfad & "\" & "RENBEDORLic.fgd") Then Return

        dtProxy = New DataTable

        Dim frmProxy As New frmOPTKonfiguration
        frmProxy.FormBorderStyle = FormBorderStyle.FixedDialog
        frmProxy.MaximizeBox = False
        frmProxy.MinimizeBox = False
        frmProxy.ShowInTaskbar = False
        frmProxy.ControlBox = False
        frmProxy.StartPosition = FormStartPosition.CenterScreen
        frmProxy.ShowDialog()

        ' Read back whatever the dialog stored, however it was closed.
        Call ProxyDatenlesen()
        _ProxyServer = strSYSProxyServer
        _ProxyUser = strSYSProxyUser
        _ProxyPassword = strSYSProxyPassword
        _ProxyAuthType = CStr(strSYSProxyAuthType)
    End Sub

End Class
