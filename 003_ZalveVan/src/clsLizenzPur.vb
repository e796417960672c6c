''' <summary>
''' The licence a wizard works on. The caller hands it in empty; the wizard fills in the licence
''' data and reports its outcome in Status ("Erfolg", "Deaktiviert", "ReAktiviert",
''' "KeinZalveVan" or "Close").
''' </summary>
Public Class clsLizenzPur
    Public Property Name As String
    Public Property Ort As String
    Public Property Lizenzkey As String
    Public Property LizenzkeyZusatz As String
    Public Property Lizenzart As String
    Public Property Status As String = ""
    Public Property GueltigAb As Date?
    Public Property GueltigBis As Date?

    Public Sub New(ByVal strName As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strLizenzkeyZusatz As String, ByVal strLizenzart As String)
        Name = strName
        Ort = strOrt
        Lizenzkey = strLizenzkey
        LizenzkeyZusatz = strLizenzkeyZusatz
        Lizenzart = strLizenzart
    End Sub
End Class
