Imports System.IO
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' Shared by all tests: the refusing licence server, reached through Mono's default proxy as the
''' program reaches it, and the data folder of the app name "FSVABS" under CommonApplicationData,
''' which a real installation may hold: it is moved aside for the tests and put back afterwards.
''' </summary>
Public Class LizenzUmgebung
    Implements IDisposable

    Public ReadOnly Server As LicenseServer.Server = LicenseServer.Server.Start(0)
    Private ReadOnly strGesichert As String = Datenbank.Ordner & ".vor-tests"
    ' The licence folder is shared with the program's start test in another test process.
    Private ReadOnly sperre As New FileStream(Path.Combine(Path.GetTempPath(), "FSVABS.lock"), FileMode.OpenOrCreate)

    Public Sub New()
        Do
            Try
                sperre.Lock(0, 1) : Exit Do
            Catch ex As IOException
                Threading.Thread.Sleep(200)
            End Try
        Loop
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Server.Port)
        If Directory.Exists(Datenbank.Ordner) Then Directory.Move(Datenbank.Ordner, strGesichert)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Dispose()
        If Directory.Exists(Datenbank.Ordner) Then Directory.Delete(Datenbank.Ordner, True)
        If Directory.Exists(strGesichert) Then Directory.Move(strGesichert, Datenbank.Ordner)
        sperre.Dispose()
    End Sub
End Class

<CollectionDefinition("Lizenz")>
Public Class LizenzSammlung
    Implements ICollectionFixture(Of LizenzUmgebung)
End Class

Friend Module Datenbank
    Friend ReadOnly Ordner As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "FSVABS")
    Friend ReadOnly Datei As String = Path.Combine(Ordner, "RENBEDORLic.fgd")

    ''' <summary>A well-formed key (six blocks of five key letters) that no licence matches.</summary>
    Friend Const Lizenzkey As String = "HXRFA-SUKCL-HXRFA-SUKCL-HXRFA-SUKCL"
    ''' <summary>Well-formed as well, and its expiry date reads as a date.</summary>
    Friend Const Freischaltung As String = "XHXHH-SUKCL-HXRFA-SUKCL-HXRFA-HHHHH"

    ''' <summary>As at a first start: clsLizenzStart makes the database, its wizard is cancelled.</summary>
    Friend Sub Vorbereiten()
        If Directory.Exists(Ordner) Then Directory.Delete(Ordner, True)
        Ausfuehren(Sub()
                       Using lizenz As New ZalveVan.clsLizenzStart("FSVABS")
                       End Using
                   End Sub,
                   Bei("frmLizenzAssistent", Sub(frm) Klick(frm, "butTab1Abbruch")))
    End Sub

    ''' <summary>Stores a licence row whose keys do not belong together, as a revoked licence leaves it.</summary>
    Friend Sub LizenzEintragen()
        Abfrage("INSERT INTO staLizenzen (IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung) VALUES (@p0, 1, 'Muster Bau GmbH', 'Graz', @p1, @p1, @p2)",
                Guid.NewGuid.ToString(), Lizenzkey, Freischaltung)
    End Sub

    ''' <summary>Runs SQL on the licence database; werte(i) is the parameter @p<i>.</summary>
    Friend Function Abfrage(ByVal strSQL As String, ByVal ParamArray werte() As Object) As DataTable
        Dim dt As New DataTable
        Using con As New SqliteConnection("Data Source=" & Datei), cmd As New SqliteCommand(strSQL, con)
            For i As Integer = 0 To werte.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, werte(i))
            Next
            con.Open()
            dt.Load(cmd.ExecuteReader())
        End Using
        Return dt
    End Function
End Module
