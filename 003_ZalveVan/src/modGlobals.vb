' Holds the program's shared mutable state as public module fields, visible everywhere without
' qualification: connection strings, proxy settings, machine and customer identity, licence keys
' and validity. Fields with no initializer start as Nothing, and numeric ones as zero.
Option Compare Text


Module modGlobals
    Public strConnectionRead As String = ""
    Public strConnectionWrite As String = ""

    Public strSYSUpdateDatei As String = "RENBEDORPruefUpdate.exe"


    Public dblSoftwareVersion As Double = 1
    Public strSYSZalveVanVersion As String = "1.0.02"

    Public strSYSDBPfad As String = ""

    Public strSYSArbeitsplatz As String
    Public strAKTGuid As String

    Public strSYSProxyServer As String
    Public strSYSProxyUser As String
    Public strSYSProxyPassword As String
    Public strSYSProxyDomain As String
    ''' <summary>
    ''' Despite the str prefix this is a 16-bit integer.
    ''' </summary>
    Public strSYSProxyAuthType As Int16 = 0

    Public strSYSMachineID As String
   
    Public strSYSKunde As String
    Public strSYSOrt As String

    Public strSYSLizenzkey As String
    Public strSYSRegistrierkey As String
    Public strSYSFreischaltkey As String
    Public strSYSLizenzkeyZusatz As String
    Public intSYSLizenzart As Int64
    Public intSYSIDProduktgruppe As Int64
    Public intSYSLizenznummer As Int64
    Public strSYSIDLizenzen As String
    Public bolSYSSPlashClose As Boolean = False

    Public bolSYSLizenzGueltig As Boolean = False
    ''' <summary>
    ''' Nullable, so an unset date stays Nothing rather than a default date.
    ''' </summary>
    Public datSYSGueltigAb As Date?
    Public datSYSGueltigBis As Date?
    Public datSYSLastStart As Date?

    Public dtProxy As DataTable
    Public dtLizenzen As DataTable
End Module
