''' <summary>
''' Renames an "Other (Specify)" line: it shows the description passed in DblSpecify under the
''' caption txtSpecifyCaption, and hands the edited text back in DblSpecify. SpecifyCancelled stays
''' True unless OK is pressed.
''' </summary>
Public Class ICFMR_UpdateSpecify

    Private Sub ICFMR_UpdateSpecify_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = txtSpecifyCaption
        txtSpecify.Text = DblSpecify
        SpecifyCancelled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DblSpecify = txtSpecify.Text
        SpecifyCancelled = False
        Me.Close()
    End Sub
End Class
