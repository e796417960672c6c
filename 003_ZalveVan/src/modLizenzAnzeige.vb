''' <summary>
''' Masks a key for display, keeping only its first and last five characters and replacing the
''' middle with starred groups.
''' </summary>
Module modLizenzAnzeige
    Public Function MakeLizenzAnzeigeMask(ByVal strKey As String) As String
        Dim strMask As String = ""
        Dim strA As String
        Dim strB As String
        ' Any length other than 29 or 35 returns an empty string.
        Select Case strKey.Length
            Case 29
                strA = strKey.Substring(0, 5)
                strB = strKey.Substring(24, 5)
                strMask = strA & "-*****-*****-*****-" & strB

            Case 35
                strA = strKey.Substring(0, 5)
                strB = strKey.Substring(30, 5)
                strMask = strA & "-*****-*****-*****-*****-" & strB
        End Select
        Return strMask


    End Function
End Module
