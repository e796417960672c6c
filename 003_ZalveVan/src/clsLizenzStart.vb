' Checks the application's license at startup. The constructor resets the detail snapshot and, for
' a non-empty name, runs Connect. Connect points the shared Jet connection strings at the license
' database under the common application data folder, creating the folder and extracting the
' database when either is missing, then records the machine ID and workstation and verifies write
' rights. After removing a leftover update file from the temp folder, it runs InitializeLizenzen,
' which calls MakeStart, falls back to the modal license wizard when the license is still invalid,
' copies the shared values into CurrentLizenzDetail and blocks low license types on a server.
' CurrentLizenzGueltig then mirrors the shared validity flag.
Imports ZalveVan.modGlobals
Imports ZalveVan.modLizenz
Imports ZalveVan.modDaten
Imports System.IO

Public Class clsLizenzStart
    Implements IDisposable

    ''' <summary>
    ''' Holds a snapshot of the shared license values taken at the end of InitializeLizenzen.
    ''' Because it is a Structure, CurrentLizenzDetail hands out a copy, and changes to the returned
    ''' value do not reach c_LizenzDetail.
    ''' </summary>
    Structure CLizenzDetail
        Dim Kunde As String
        Dim Ort As String
        Dim Lizenzkey As String
        Dim Registrierkey As String
        Dim Freischaltkey As String
        Dim LizenzkeyZusatz As String
        Dim intIDProduktgruppe As Long
        Dim intLizenznummer As Long
        Dim intLizenzart As Long
        Dim MachineID As String
        Dim datGueltigAb As Date?
        Dim datGueltigBis As Date?
        Dim datLastStart As Date?
        Dim bolGueltig As Boolean
    End Structure

    Protected disposed As Boolean = False
    Private c_strAPPName As String = ""
    Private c_bolFirsttime As Boolean = False
    Private c_bolStartCloseMe As Boolean = False
    Private c_bolLizenzGueltig As Boolean = False
    Private c_LizenzDetail As CLizenzDetail

    Private c_datLastOpen As Date? = Nothing

    Public Property CurrentAPPName As String
        Get
            Return c_strAPPName
        End Get
        Private Set(value As String)
            c_strAPPName = value
        End Set
    End Property
    Public Property CurrentLizenzGueltig As Boolean
        Get
            Return c_bolLizenzGueltig
        End Get
        Private Set(value As Boolean)
            c_bolLizenzGueltig = value
        End Set
    End Property
    Public Property CurrentLizenzDetail As CLizenzDetail
        Get
            Return c_LizenzDetail
        End Get
        Private Set(value As CLizenzDetail)
            c_LizenzDetail = value
        End Set
    End Property
    Public Property LastOpen As Date?
        Get
            Return c_datLastOpen
        End Get
        Set(value As Date?)
            c_datLastOpen = value
        End Set
    End Property


    Public Sub New(ByVal strAPPName As String)
        ' MachineID and datLastStart are not reset here and keep their default Nothing until
        ' InitializeLizenzen gets past the wizard.
        c_LizenzDetail.Kunde = ""
        c_LizenzDetail.Ort = ""
        c_LizenzDetail.Lizenzkey = ""
        c_LizenzDetail.Registrierkey = ""
        c_LizenzDetail.Freischaltkey = ""
        c_LizenzDetail.LizenzkeyZusatz = ""
        c_LizenzDetail.intIDProduktgruppe = 0
        c_LizenzDetail.intLizenznummer = 0
        c_LizenzDetail.intLizenzart = 0
        c_LizenzDetail.datGueltigAb = Nothing
        c_LizenzDetail.datGueltigBis = Nothing
        c_LizenzDetail.bolGueltig = False

        c_strAPPName = strAPPName

        ' With an empty name nothing is connected, and CurrentLizenzGueltig stays False.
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
        Dim strPath As String

        Try
            strSYSDBPfad = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & c_strAPPName
            strConnectionRead = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<db-password>'" & ";Jet OLEDB:Database Locking Mode=0;Mode=Read|Share Exclusive;Data Source='" & strSYSDBPfad & "\" & "RENBEDORLic.fgd" & "';"
            strConnectionWrite = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<db-password>'" & ";Jet OLEDB:Database Locking Mode=0;Data Source='" & strSYSDBPfad & "\" & "RENBEDORLic.fgd" & "';"

            ' Dir with the Directory attribute returns an empty string when the folder is missing.
            ' Only a folder created here gets SetAccountRights.
            If Dir(strSYSDBPfad, FileAttribute.Directory) = "" Then
                MkDir(strSYSDBPfad)
                Call SetAccountRights(strSYSDBPfad)
            End If
            If Not File.Exists(strSYSDBPfad & "\" & "RENBEDORLic.fgd") Then
                ' The database is extracted only when the file is absent, so this code never
                ' overwrites an existing file.
                Call MakeExtractDB("RENBEDORLic", strSYSDBPfad, "RENBEDORLic.fgd")
            End If

            strSYSMachineID = GetMachineID()

            Dim strArbeitsplatz As String = ""
            strArbeitsplatz = Environment.MachineName & "\" & Environment.UserName
            If strArbeitsplatz.Length > 200 Then strArbeitsplatz = strArbeitsplatz.Substring(0, 200)
            strSYSArbeitsplatz = strArbeitsplatz

            If strSYSDBPfad <> "" Then
                Dim bolRightOK As Boolean = True
                Dim cRightDetail As AccessRightsDetail

                cRightDetail = CheckAccountRights(strSYSDBPfad)
                If Not (cRightDetail.bolFullControl Or cRightDetail.bolWrite) Then bolRightOK = False
                cRightDetail = CheckAccountRights(strSYSDBPfad & "\RENBEDORLic.fgd")
                If Not (cRightDetail.bolFullControl Or cRightDetail.bolWrite) Then bolRightOK = False

                ' On failure Connect returns before the temp cleanup and InitializeLizenzen, so
                ' the license is never checked and CurrentLizenzGueltig stays False.
                If bolRightOK = False Then
                    MessageBox.Show("Die Software kann nicht verwendet werden, da Sie keine Schreiberechte für den Datenordener und/oder den Datenfile besitzen!", "Schreiberechte nicht vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    c_bolFirsttime = False
                    Return
                End If
            End If
        Catch ex As Exception
        End Try

        ' Reached after the checks pass, or after any exception above that the empty Catch
        ' swallowed. A leftover update file in the temp folder is removed, and a failed delete is
        ' ignored.
        strPath = System.IO.Path.GetTempPath()
        If System.IO.File.Exists(System.IO.Path.Combine(strPath, strSYSUpdateDatei)) Then
            Try
                System.IO.File.Delete(System.IO.Path.Combine(strPath, strSYSUpdateDatei))
            Catch ex As Exception
            End Try
        End If

        Call InitializeLizenzen()

        ' Copied from the shared flag after initialization. The server check in InitializeLizenzen
        ' clears only the detail's flag, so this can be True while CurrentLizenzDetail.bolGueltig
        ' is False.
        c_bolLizenzGueltig = bolSYSLizenzGueltig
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

        ' DB-Lizenzen lesen lesen
        ' -----------------------
        Call MakeStart()

        ' The wizard appears only when bolSYSLizenzGueltig is still False after MakeStart. A valid
        ' license goes straight to copying the detail.
        If Not bolSYSLizenzGueltig Then
            Dim frm As frmLizenzAssistent
            Dim aktLizenzPur As clsLizenzPur
            frm = New frmLizenzAssistent
            ' The wizard reports its outcome through this object's Status, which is read after the
            ' modal ShowDialog returns.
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
            ' Only "Erfolg" can continue: the proxy and license data are read again and the flag
            ' is rechecked. "Close", any other status, or a still invalid license sets
            ' c_bolStartCloseMe and returns before c_LizenzDetail is filled, leaving its reset
            ' values.
            Select Case strStatus
                Case "Erfolg"
                    ProxyDatenlesen()
                    LizenzDatenlesen()
                    If Not bolSYSLizenzGueltig Then
                        c_bolStartCloseMe = True
                        Return
                    End If
                Case "Close"
                    c_bolStartCloseMe = True
                    Return
                Case Else
                    c_bolStartCloseMe = True
                    Return
            End Select
        End If

        ' Copies the shared values into the per-instance snapshot. strSYSLizenzkeyZusatz and the
        ' date values are not reset at the start of this method, so they carry whatever the shared
        ' state already holds.
        c_LizenzDetail.Kunde = strSYSKunde
        c_LizenzDetail.Ort = strSYSOrt
        c_LizenzDetail.Lizenzkey = strSYSLizenzkey
        c_LizenzDetail.Registrierkey = strSYSRegistrierkey
        c_LizenzDetail.Freischaltkey = strSYSFreischaltkey
        c_LizenzDetail.LizenzkeyZusatz = strSYSLizenzkeyZusatz
        c_LizenzDetail.intIDProduktgruppe = intSYSIDProduktgruppe
        c_LizenzDetail.intLizenznummer = intSYSLizenznummer
        c_LizenzDetail.intLizenzart = intSYSLizenzart
        c_LizenzDetail.MachineID = strSYSMachineID
        c_LizenzDetail.datGueltigAb = datSYSGueltigAb
        c_LizenzDetail.datGueltigBis = datSYSGueltigBis
        c_LizenzDetail.datLastStart = datSYSLastStart
        c_LizenzDetail.bolGueltig = bolSYSLizenzGueltig

        ' Blocks license types of 2 or lower on a server OS. And does not short-circuit, so
        ' GetOSISServer runs for every license type.
        If intSYSLizenzart <= 2 And GetOSISServer() Then
            c_LizenzDetail.bolGueltig = False
            MessageBox.Show("Die Verwendung dieses RENBEDOR Programmes auf einem Server ist untersagt!", "RENBEDOR Lizenzverstoß", MessageBoxButtons.OK, MessageBoxIcon.Error)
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
        typ = Type.GetType(clsName, True, True)
        ' Resolves "<assembly>.<FormName>" case-insensitively and throws for an unknown name. The
        ' form needs a parameterless constructor for CreateInstance.
        GetFormByName = CType(Activator.CreateInstance(typ), Form)

    End Function

End Class
