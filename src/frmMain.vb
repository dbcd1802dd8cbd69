''' <summary>
''' Opens either plan form modally from two side-by-side buttons.
''' </summary>
Public Class frmMain
    Inherits Form

    Friend WithEvents btnIndividual As New Button With {.Text = "Individual Plan", .Width = 120}
    Friend WithEvents btnFamily As New Button With {.Text = "Family Plan", .Left = 120, .Width = 120}

    Public Sub New()
        Text = "Cell Phone Packages"
        Controls.AddRange({btnIndividual, btnFamily})
    End Sub

    Private Sub btnIndividual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnIndividual.Click
        ' Uses the form's default instance, so entries and results stay on the same object across
        ' openings, the same object the tests reach.
        frmIndividualForm.ShowDialog()
    End Sub

    Private Sub btnFamily_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFamily.Click
        frmFamilyForm.ShowDialog()
    End Sub
End Class
