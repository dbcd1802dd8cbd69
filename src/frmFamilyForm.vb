''' <summary>
''' Extends the individual plan form with a phone-count box and prices that many phones rather than
''' one.
''' </summary>
Public Class frmFamilyForm
    Inherits frmIndividualForm

    Friend txtPhones As New TextBox

    Public Sub New()
        Text = "Family Plan"
        AddRow("Number of phones", txtPhones)
    End Sub

    Protected Overrides Sub btnCalculate_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim intPhones As Integer
        ' Any integer passes here, including zero or negatives; text that is not a whole number
        ' stops before any pricing.
        If Integer.TryParse(txtPhones.Text, intPhones) Then
            Calculate(intPhones)
        Else
            MessageBox.Show("Enter a whole number of phones.")
        End If
    End Sub
End Class
