Partial Class frmLizenzAssistentReAktivieren

    ''' <summary>
    ''' Colours each licence row's message by its validity: green for a valid licence, red otherwise.
    ''' </summary>
    Private Sub dgLizenzenMakeFormat()
        For Each aktRow As Infragistics.Win.UltraWinGrid.UltraGridRow In dgLizenzen.Rows
            If aktRow.Cells("Gueltig").Value Is DBNull.Value OrElse aktRow.Cells("Gueltig").Value = False Then
                aktRow.Cells("Meldung").Appearance.ForeColor = Color.Red
            Else
                aktRow.Cells("Meldung").Appearance.ForeColor = Color.Green
            End If
        Next
    End Sub

End Class
