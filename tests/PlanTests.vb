''' <summary>
''' Drives the default form instances through a click and checks the six result labels as one
''' space-joined string.
''' </summary>
Public Class PlanTests
    Private Shared Function Calculated(ByVal frmPlan As WindowsApplication1.frmIndividualForm) As String
        ' Fixes the culture so the expected currency text does not depend on the machine's
        ' settings.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        With frmPlan
            ' PerformClick raises Click only for a selectable control, and that needs the form
            ' shown.
            .Show()
            .btnCalculate.PerformClick()
            Return String.Join(" ", .lblSubtotal.Text, .lblTax.Text, .lblPhoneTotal.Text, .lblOptions.Text, .lblMonthlyRate.Text, .lblTotalCharge.Text)
        End With
    End Function

    <Fact>
    Public Sub IndividualPlanPricesOnePhone()
        Dim frmPlan = MyProject.Forms.frmIndividualForm
        frmPlan.cboPhone.SelectedIndex = 1
        frmPlan.chkEmail.Checked = True
        Assert.Equal("$49.95 $3.00 $52.95 $25.00 $45.00 $122.95", Calculated(frmPlan))
    End Sub

    <Fact>
    Public Sub FamilyPlanPricesEachPhone()
        MyProject.Forms.frmFamilyForm.txtPhones.Text = "3"
        Assert.Equal("$74.85 $4.49 $79.34 $0.00 $45.00 $124.34", Calculated(MyProject.Forms.frmFamilyForm))
    End Sub
End Class
