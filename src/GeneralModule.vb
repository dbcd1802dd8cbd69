' Holds the package, option and phone prices and the arithmetic for a phone order. A caller gets
' the charge from PhoneCharge, then tax from TaxCalc, then PhoneTotalCalc, then TotalCalc. It
' passes all six amounts to DisplayOutput, which writes them to both forms.
Option Strict On
Option Explicit On

' Basic module
Module GeneralModule

    ' MONTHLY PACKAGE RATES
    Public Const g_dec800_MONTH As Decimal = 45D
    Public Const g_dec1500_MONTH As Decimal = 65D
    Public Const g_decUNLIMITED_MONTH As Decimal = 99D

    ' OPTION RATES
    Public Const g_decEMAIL As Decimal = 25D
    Public Const g_decTEXT_MESSAGE As Decimal = 10D

    ' PHONE MODEL PRICES
    Public Const g_decMODEL100 As Decimal = 24.95D
    Public Const g_decMODEL110 As Decimal = 49.95D
    Public Const g_decMODEL200 As Decimal = 99.95D

    ''' <summary>
    ''' Kept private, so tax is applied only through TaxCalc, at 6 percent.
    ''' </summary>
    Private Const decTAX_RATE As Decimal = 0.06D

    ' CALCULATION AND OUTPUT FUNCTIONS
    Function PhoneCharge(ByVal intNumberPhones As Integer, _
                         ByVal decPhonePrice As Decimal) As Decimal
        ' The Integer count widens to Decimal, so no precision is lost; for example, 2 phones at
        ' 49.95 give 99.90.
        PhoneCharge = intNumberPhones * decPhonePrice
    End Function


    Function TaxCalc(ByVal decPhoneCharge As Decimal) As Decimal
        ' The tax is not rounded here: 99.90 gives 5.994, and only the "c" format in DisplayOutput
        ' shows it as a currency amount.
        TaxCalc = decPhoneCharge * decTAX_RATE
    End Function

    Function PhoneTotalCalc(ByVal decPhoneCharge As Decimal, _
                            ByVal decTax As Decimal) As Decimal
        PhoneTotalCalc = decPhoneCharge + decTax
    End Function

    Function TotalCalc(ByVal decPhoneTotal As Decimal, _
                       ByVal decOptionsTotal As Decimal, _
                       ByVal decMonthlyRate As Decimal) As Decimal
        ' The monthly rate is added once, whatever the number of phones.
        TotalCalc = decPhoneTotal + decOptionsTotal + decMonthlyRate
    End Function

    Sub DisplayOutput(ByVal decPhoneCharge As Decimal, _
                      ByVal decTax As Decimal, _
                      ByVal decPhoneTotal As Decimal, _
                      ByVal decOptionsTotal As Decimal, _
                      ByVal decMonthlyRate As Decimal, _
                      ByVal decMonthlyTotal As Decimal)
        ' Both forms receive the same values, each formatted as currency for the current culture.
        With frmIndividualForm
            .lblSubtotal.Text = decPhoneCharge.ToString("c")
            .lblTax.Text = decTax.ToString("c")
            .lblPhoneTotal.Text = decPhoneTotal.ToString("c")
            .lblOptions.Text = decOptionsTotal.ToString("c")
            .lblMonthlyRate.Text = decMonthlyRate.ToString("c")
            .lblTotalCharge.Text = decMonthlyTotal.ToString("c")
        End With
        With frmFamilyForm
            .lblSubtotal.Text = decPhoneCharge.ToString("c")
            .lblTax.Text = decTax.ToString("c")
            .lblPhoneTotal.Text = decPhoneTotal.ToString("c")
            .lblOptions.Text = decOptionsTotal.ToString("c")
            .lblMonthlyRate.Text = decMonthlyRate.ToString("c")
            .lblTotalCharge.Text = decMonthlyTotal.ToString("c")
        End With
    End Sub
End Module
