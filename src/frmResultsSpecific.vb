''' <summary>
''' Form whose only handler, for clicks on lblResults, does nothing.
''' </summary>
Friend Class frmResultsSpecific
    Private Sub lblResults_Click(sender As System.Object, e As System.EventArgs) Handles lblResults.Click

    End Sub
End Class
