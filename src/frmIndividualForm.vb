''' <summary>
''' Builds the plan form in code by stacking captioned controls in rows. On Calculate it looks up
''' the chosen phone and package prices and adds the checked option charges. It then hands these
''' figures to the shared pricing and display helpers. Derived forms reuse the layout through AddRow
''' and the pricing through Calculate.
''' </summary>
Public Class frmIndividualForm
    Inherits Form

    Friend cboPackage, cboPhone As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend chkEmail As New CheckBox With {.Text = "E-mail"}
    Friend chkTextMessage As New CheckBox With {.Text = "Text messaging", .Width = 120}
    Friend WithEvents btnCalculate As New Button With {.Text = "Calculate"}
    Friend lblSubtotal, lblTax, lblPhoneTotal, lblOptions, lblMonthlyRate, lblTotalCharge As New Label
    ''' <summary>
    ''' Top of the next row; AddRow advances it by 28, so after the 11 rows built here it stands at
    ''' 316 for any row a derived form adds.
    ''' </summary>
    Private intRow As Integer = 8

    Public Sub New()
        Text = "Individual Plan"
        Height = 400
        cboPackage.Items.AddRange({"800 minutes", "1500 minutes", "Unlimited"})
        cboPhone.Items.AddRange({"Model 100", "Model 110", "Model 200"})
        ' Starting at index 0 keeps the price lookups in Calculate in range before the user picks
        ' anything.
        cboPackage.SelectedIndex = 0
        cboPhone.SelectedIndex = 0
        AddRow("Package", cboPackage)
        AddRow("Phone", cboPhone)
        AddRow("Options", chkEmail)
        AddRow("", chkTextMessage)
        AddRow("", btnCalculate)
        AddRow("Phone subtotal", lblSubtotal)
        AddRow("Tax", lblTax)
        AddRow("Phone total", lblPhoneTotal)
        AddRow("Options", lblOptions)
        AddRow("Monthly package", lblMonthlyRate)
        AddRow("Total", lblTotalCharge)
    End Sub

    Protected Sub AddRow(ByVal strCaption As String, ByVal ctlControl As Control)
        ctlControl.Left = 120
        ctlControl.Top = intRow
        Controls.AddRange({New Label With {.Text = strCaption, .Left = 8, .Top = intRow, .AutoSize = True}, ctlControl})
        intRow += 28
    End Sub

    ''' <summary>
    ''' The Handles wiring dispatches through this overridable method, so a derived override
    ''' replaces the one-phone default.
    ''' </summary>
    Protected Overridable Sub btnCalculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalculate.Click
        Calculate(1)
    End Sub

    Protected Sub Calculate(ByVal intNumberPhones As Integer)
        ' The price arrays are indexed by SelectedIndex, so their order must match the Items order
        ' set in the constructor.
        Dim decPhoneCharge As Decimal = PhoneCharge(intNumberPhones, {g_decMODEL100, g_decMODEL110, g_decMODEL200}(cboPhone.SelectedIndex))
        Dim decTax As Decimal = TaxCalc(decPhoneCharge)
        Dim decPhoneTotal As Decimal = PhoneTotalCalc(decPhoneCharge, decTax)
        Dim decOptionsTotal As Decimal
        If chkEmail.Checked Then decOptionsTotal += g_decEMAIL
        If chkTextMessage.Checked Then decOptionsTotal += g_decTEXT_MESSAGE
        Dim decMonthlyRate As Decimal = {g_dec800_MONTH, g_dec1500_MONTH, g_decUNLIMITED_MONTH}(cboPackage.SelectedIndex)
        DisplayOutput(decPhoneCharge, decTax, decPhoneTotal, decOptionsTotal, decMonthlyRate, _
                      TotalCalc(decPhoneTotal, decOptionsTotal, decMonthlyRate))
    End Sub
End Class
