Imports System.IO

Module modExtractDBFile
    ''' <summary>
    ''' Writes the embedded resource to strPath\strFilename, replacing an existing file. Only
    ''' "RENBEDORLic" is known; any other name returns False, but after an existing file has already
    ''' been deleted.
    ''' </summary>
    Public Function MakeExtractDB(ByVal strResourceName As String, ByVal strPath As String, ByVal strFilename As String) As Boolean
        Dim bolReturn As Boolean = False

        Try
            If File.Exists(Path.Combine(strPath, strFilename)) = True Then
                File.Delete(Path.Combine(strPath, strFilename))
            End If

            Select Case strResourceName
                Case "RENBEDORLic"
                    Dim ms As New MemoryStream(My.Resources.RENBEDORLic)

                    Using (ms)
                        Dim strFN = Path.Combine(strPath, strFilename)
                        Dim fs As New FileStream(strFN, FileMode.Create)
                        ms.WriteTo(fs)
                        fs.Close()
                        fs.Dispose()

                        'Set File permission auf Ändern-Berechtigung für authentifizierte Benutzer
                        If File.Exists(strFN) = True Then
                            Call SetAccountRights(strFN)
                        End If

                    End Using
                Case Else
                    Return bolReturn
            End Select

            If File.Exists(Path.Combine(strPath, strFilename)) = True Then
                bolReturn = True
            End If

            bolReturn = True

        Catch ex As Exception
            ' Errors are shown to the user and the function returns False.
            MessageBox.Show(ex.Message, "Info")
        End Try

        Return bolReturn

    End Function

End Module
