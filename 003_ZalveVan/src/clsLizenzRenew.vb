' Runs the license re-activation flow. A non-empty application name makes the constructor call
' Connect, which points the shared Jet read and write connection strings at the license database
' under the common application data folder, records the machine ID and workstation, and checks
' write rights. Connect stops before InitializeLizenzen when the database file is missing or the
' rights check fails. Otherwise InitializeLizenzen clears the shared license values, creates fresh
' shared proxy and license tables, and shows the re-activation wizard modally. CurrentLizenzRenew
' reports whether the wizard ended with the "ReAktiviert" status, and Dispose releases the shared
' tables.
Imports ZalveVan.modGlobals
Imports ZalveVan.modLizenz
Imports ZalveVan.modDaten
Imports System.IO

Public Class clsLizenzRenew
    Implements IDisposable

    Protected disposed As Boolean = False
    Private c_strAPPName As String = ""
    ''' <summary>
    ''' Stays False unless the re-activation wizard reports the status "ReAktiviert"; nothing else
    ''' in this class sets it.
    ''' </summary>
    Private c_bolLizenzRenew As Boolean = False

    Public Property CurrentAPPName As String
        Get
            Return c_strAPPName
        End Get
        Private Set(value As String)
            c_strAPPName = value
        End Set
    End Property
    Public Property CurrentLizenzRenew As Boolean
        Get
            Return c_bolLizenzRenew
        End Get
        Private Set(value As Boolean)
            c_bolLizenzRenew = value
        End Set
    End Property


    Public Sub New(ByVal strAPPName As String)
        c_strAPPName = strAPPName

        ' An empty name skips Connect entirely, so no paths, shared values or tables are set up
        ' and CurrentLizenzRenew stays False.
        If c_strAPPName <> "" Then
            Call Connect()
        End If
    End Sub

#Region "IDisposable"

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If (Not Me.disposed) Then
            Try
                ' The shared tables are only created in InitializeLizenzen, so when Connect
                ' returned earlier they may be Nothing; the empty Catch absorbs that failure and
                ' Disconnect still runs.
                dtProxy.Dispose()
                dtLizenzen.Dispose()
            Catch ex As Exception
            End Try

            Call Me.Disconnect()
        End If
        Me.disposed = True
    End Sub

#End Region

#Region "Connection / Disconnection"

    Private Sub Connect()
        Try
            strSYSDBPfad = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & c_strAPPName
            strConnectionRead = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<db-password>'" & ";Jet OLEDB:Database Locking Mode=0;Mode=Read|Share Exclusive;Data Source='" & strSYSDBPfad & "\" & "RENBEDORLic.fgd" & "';"
            strConnectionWrite = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<db-password>'" & ";Jet OLEDB:Database Locking Mode=0;Data Source='" & strSYSDBPfad & "\" & "RENBEDORLic.fgd" & "';"

            ' Unlike the start flow, a missing database file is not created here: Connect returns
            ' and no wizard is shown.
            If File.Exists(strSYSDBPfad & "\" & "RENBEDORLic.fgd") Then

                strSYSMachineID = GetMachineID()

                Dim strArbeitsplatz As String = ""
                strArbeitsplatz = Environment.MachineName & "\" & Environment.UserName
                If strArbeitsplatz.Length > 200 Then strArbeitsplatz = strArbeitsplatz.Substring(0, 200)
                strSYSArbeitsplatz = strArbeitsplatz

                If strSYSDBPfad <> "" Then
                    Dim bolRightOK As Boolean = True
                    Dim cRightDetail As AccessRightsDetail

                    cRightDetail = CheckAccountRights(strSYSDBPfad)
                    ' Both the folder and the file must grant full control or write. Either one
                    ' failing clears bolRightOK, and both checks always run before the message.
                    If Not (cRightDetail.bolFullControl Or cRightDetail.bolWrite) Then bolRightOK = False
                    cRightDetail = CheckAccountRights(strSYSDBPfad & "\RENBEDORLic.fgd")
                    If Not (cRightDetail.bolFullControl Or cRightDetail.bolWrite) Then bolRightOK = False

                    If bolRightOK = False Then
                        MessageBox.Show("Die Software kann nicht verwendet werden, da Sie keine Schreiberechte für den Datenordener und/oder den Datenfile besitzen!", "Schreiberechte nicht vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                End If
            Else
                Return
            End If

        Catch ex As Exception
        End Try

        ' Reached after the checks pass, and also when any step above throws, because the empty
        ' Catch lets execution fall through to here.
        Call InitializeLizenzen()
    End Sub

    Private Sub InitializeLizenzen()
        Application.DoEvents()
        dtProxy = New DataTable
        dtLizenzen = New DataTable

        strSYSKunde = ""
        strSYSOrt = ""
        strSYSLizenzkey = ""
        strSYSRegistrierkey = ""
        strSYSFreischaltkey = ""
        intSYSLizenzart = 0
        intSYSIDProduktgruppe = 0
        intSYSLizenznummer = 0
        strSYSIDLizenzen = ""
        bolSYSLizenzGueltig = False

        Dim frm As frmLizenzAssistentReAktivieren
        Dim aktLizenzPur As clsLizenzPur
        frm = New frmLizenzAssistentReAktivieren
        aktLizenzPur = New clsLizenzPur("", "", "", "", "")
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

        Dim strStatus As String
        strStatus = aktLizenzPur.Status
        ' Any other status leaves the renew flag False.
        If strStatus = "ReAktiviert" Then
            c_bolLizenzRenew = True
        End If

    End Sub

    Private Sub Disconnect()
    End Sub

#End Region

    Private Function GetFormByName(ByVal FormName As String) As Form
        Dim asmName, clsName As String
        Dim typ As Type

        asmName = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name
        clsName = asmName & "." & FormName
        ' Builds "<assembly>.<FormName>" and resolves it case-insensitively. throwOnError True
        ' makes an unknown name throw instead of returning Nothing, and CreateInstance needs a
        ' parameterless constructor.
        typ = Type.GetType(clsName, True, True)
        GetFormByName = CType(Activator.CreateInstance(typ), Form)

    End Function

End Class
