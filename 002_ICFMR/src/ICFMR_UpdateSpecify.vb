''' <summary>
''' Renames an "Other (Specify)" line: it shows the description passed in StrSpecify under the
''' caption StrSpecifyCaption, and hands the edited text back in StrSpecify. SpecifyCancelled stays
''' True unless OK is pressed.
''' </summary>
Public Class ICFMR_UpdateSpecify

    Private Sub ICFMR_UpdateSpecify_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = StrSpecifyCaption
        txtSpecify.Text = StrSpecify
        SpecifyCancelled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        StrSpecify = txtSpecify.Text
        SpecifyCancelled = False
        Me.Close()
    End Sub
End Class
