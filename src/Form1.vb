Option Strict Off
Option Explicit On

''' <summary>
''' One form holds both calculators and the trial check done at load.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Both hold "yyyy/MM/dd" text and are compared as strings, not as dates.
    ''' </summary>
    Public GoodTillDate As String
    Public TodaysDate As String

    ''' <summary>
    ''' Validation runs field by field. Each failure clears the offending field, focuses it and
    ''' exits before any result is posted.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        '================ Declare input working variables =======================

        Dim Tempdec1 As Decimal     'Interest that goes into compound account
        Dim Tempnum1 As Int32       '# of months that compound occurs
        Dim TempStr1 As String      'Used to replace in string
        Dim Tempdec2, Tempdec9 As Decimal       ' Starting Amount plus Monthly Deposit, Input total check
        Dim Tempnum2, Tempnum3 As Int32         'User Input: Years and Months on deposit

        '================ Declare output variables =================================

        Dim Tempdec8 As Decimal             'Total % growth
        Dim Tempnum4 As Int32               'Total # Months on deposit
        Dim Tempdec10, Tempdec12, Tempdec13 As Decimal
        '                                  = Total Interest
        '                                  = Totaled Amount 
        '                                  = Total Deposits

        Dim Tempdec14, Tempdec15 As Decimal   ' Maximum input amount, Truncation Division Factor
        Dim Tempdec16 As Decimal            'Truncation Test Factor
        Dim Tempdec17 As Decimal            'Truncation Field
        Dim MonthlyDepAmt As Decimal        ' Monthly Deposit
        Dim Tempdec18 As Decimal            ' Large Balance: Loop limit


        Tempdec10 = 0
        MonthlyDepAmt = 0.00@
        Tempdec8 = 0
        Tempdec2 = 0
        Tempnum1 = 0
        Tempnum2 = 0
        Tempnum3 = 0
        Tempnum4 = 0
        Tempdec12 = 0
        Tempdec14 = 9999999999999.99@
        Tempdec16 = 199999999999999@
        Tempdec15 = 1000000000000@
        Tempdec18 = 999999999999999@
        Tempdec17 = 0.00@
        Tempdec13 = 0
        Tempdec9 = 0

        '================= Clear all output fields =======================

        TotalInt.Text = " "
        TotalDep.Text = " "
        TotalAmt.Text = " "
        TotPctGrowth.Text = " "
        ' Results are blanked and repainted first, so figures from a previous run never stand
        ' beside a rejected input.
        Me.Refresh()

        '====== Remove all leading and trailing spaces ===========

        MonthlyDep.Text = Trim(MonthlyDep.Text)
        YrPrd.Text = Trim(YrPrd.Text)
        MoPrd.Text = Trim(MoPrd.Text)
        StartingAmt.Text = Trim(StartingAmt.Text)
        YearlyInt.Text = Trim(YearlyInt.Text)

        '========= If there is a Starting amount but no Monthly Deposit (or vice versa) - 
        '      Initialize the other field to zero (0) - Before Editing


        If StartingAmt.Text = "" And MonthlyDep.Text <> "" Then
            StartingAmt.Text = "0"
        End If
        If StartingAmt.Text <> "" And MonthlyDep.Text = "" Then
            MonthlyDep.Text = "0"
        End If

        '========= If there is a Period in Years but no Period in months (or vice versa) - 
        '      Initialize the other field to zero (0) - Before Editing

        If YrPrd.Text = "" And MoPrd.Text <> "" Then
            YrPrd.Text = "0"
        End If
        If YrPrd.Text <> "" And MoPrd.Text = "" Then
            MoPrd.Text = "0"
        End If

        ' ========= All Required Inputs must have an entry ===========================

        If StartingAmt.Text = "" Or MonthlyDep.Text = "" _
            Or YearlyInt.Text = "" Or MoPrd.Text = "" Or YrPrd.Text = "" Then

            MessageBox.Show("One or more required inputs are missing - Please try again", "Input Problem")
            Exit Sub

        End If


        '============= Remove commas from the amount fields ===============

        TempStr1 = StartingAmt.Text
        TempStr1 = TempStr1.Replace(",", "")
        StartingAmt.Text = TempStr1

        TempStr1 = MonthlyDep.Text
        TempStr1 = TempStr1.Replace(",", "")
        MonthlyDep.Text = TempStr1

        '============= Starting amount converting to decimal, Tests for valid input ===========
        Dim Tempdec19, Tempdec20, Tempdec21 As Decimal   'Starting Amount, Yearly Interest, Monthly Deposit

        Try
            Tempdec19 = CType(StartingAmt.Text, Decimal)
        Catch X As Exception
            MessageBox.Show("Invalid Starting Amount, Please try again", "Input Problem")
            StartingAmt.Text = " "
            StartingAmt.Focus()
            Exit Sub
        End Try

        '=========== Monthly Deposit is converted to decimals, Tests for valid input ===========
        Try

            MonthlyDepAmt = CType(MonthlyDep.Text, Decimal)
        Catch X As Exception
            MessageBox.Show("Invalid Monthly Deposit, Please try again", "Input Problem")
            MonthlyDep.Text = " "
            MonthlyDep.Focus()
            Exit Sub
        End Try
        '=========== Starting amount/Monthly Deposit formatted as valid currency ===========
        StartingAmt.Text = Tempdec19.ToString("n2")
        MonthlyDep.Text = MonthlyDepAmt.ToString("n2")

        '================== working both starting amount and Monthly deposit variables
        Tempdec19 = CType(StartingAmt.Text, Decimal)
        MonthlyDepAmt = CType(MonthlyDep.Text, Decimal)
        Tempdec2 = Tempdec19                            ' Initial input is Display Total Amount

        Tempdec9 = Tempdec2 + MonthlyDepAmt   'Starting Amount plus Monthly Deposit must not be zero

        ' Only the sum is tested, so a zero starting amount is allowed when there is a deposit,
        ' and the reverse.
        If Tempdec9 = 0 Then
            MessageBox.Show("Minimum Starting Amount or Monthly Deposit is .01, Please try again", "Input Problem")
            StartingAmt.Text = " "
            MonthlyDep.Text = " "
            StartingAmt.Focus()
            Exit Sub
        End If
        If Tempdec2 > Tempdec14 Or MonthlyDepAmt > Tempdec14 Then
            MessageBox.Show("Maximum Starting Amount or Monthly Deposit is 9.99 Trillion, Please try again", "Input Problem")
            StartingAmt.Text = " "
            MonthlyDep.Text = " "
            StartingAmt.Focus()
            Exit Sub
        End If
        StartingAmt.Text = Tempdec2.ToString("n2")
        MonthlyDep.Text = MonthlyDepAmt.ToString("n2")
        '===================================================================

        Try
            '============= Interest Converting to decimals, Tests for valid input
            Tempdec20 = CType(YearlyInt.Text, Decimal)

        Catch X As Exception
            MessageBox.Show("Invalid Yearly Interest, Please try again", "Input Problem")
            YearlyInt.Text = " "
            YearlyInt.Focus()
            Exit Sub
        End Try

        '============= Yearly Interest Tests for valid range
        If Tempdec20 > 1000 Or Tempdec20 < 0.01 Then
            MessageBox.Show("Invalid Interest rate - Valid range is .01% to 1000%, Please try again", "Input Problem")
            YearlyInt.Text = " "
            YearlyInt.Focus()
            Exit Sub
        End If

        '==================== Place Monthly Deposit in Tempdec21 variable
        Tempdec21 = CType(MonthlyDep.Text, Decimal)

        '  ============= Convert User entry to Monthly Percentage ==============================

        Tempdec20 = Tempdec20 / 100
        Tempdec20 = Tempdec20 / 12

        '============   removing decimal to determine months entered for deposit  ==============
        Try
            TempStr1 = YrPrd.Text
            TempStr1 = TempStr1.Replace(".", "*")
            ' A decimal point becomes "*" so a fractional period fails conversion and falls into
            ' the Catch instead of being rounded to a whole number.
            Tempnum2 = CType(TempStr1, Integer)
            TempStr1 = MoPrd.Text
            TempStr1 = TempStr1.Replace(".", "*")
            Tempnum3 = CType(TempStr1, Integer)
        Catch X As Exception
            MessageBox.Show("Invalid Years/Months on deposit - Please try again", "Invalid Problem")
            YrPrd.Text = " "
            MoPrd.Text = " "
            YrPrd.Focus()
            Exit Sub
        End Try

        '================ 
        Tempnum4 = Tempnum2 * 12
        ' Months may exceed 12 and are added to the whole years; 1 year and 18 months is 30
        ' months. The 24,000 month cap is the 2,000 year limit.
        Tempnum4 = Tempnum4 + Tempnum3

        If Tempnum4 > 24000 Or Tempnum4 < 1 Then
            MessageBox.Show("Invalid On Deposit period - Range is 1 month to 2,000 Years, Please try again", "Input Problem")
            YrPrd.Text = " "
            MoPrd.Text = " "
            YrPrd.Focus()
            Exit Sub
        End If

        Tempdec2 = Tempdec2 + MonthlyDepAmt
        ' Both balances now include month one's deposit, made at the start of that month. Tempdec2
        ' keeps this sum as the base for percentage growth.
        Tempdec19 = Tempdec19 + Tempdec21

        '================ Formatting complete now begin calculations ===========================

        Tempdec13 = Tempdec19
        ' Each pass adds a month of interest and then the next month's deposit, except after the
        ' final month, so N months hold N deposits. Example: 1,000 start, 100 deposit, 12% yearly
        ' (0.01 monthly), 2 months: 1,100 earns 11.00 to reach 1,111, the deposit gives 1,211,
        ' which earns 12.11 to reach 1,223.11. Interest is 23.11 and deposits are 1,200.00.
        Do Until Tempnum1 = Tempnum4 Or Tempdec19 > Tempdec18
            Tempnum1 = Tempnum1 + 1
            Tempdec1 = Tempdec19 * Tempdec20
            Tempdec19 = Tempdec19 + Tempdec1
            Tempdec10 = Tempdec10 + Tempdec1

            If Tempnum1 < Tempnum4 Then
                Tempdec19 = Tempdec19 + Tempdec21
            End If
            ' Month one's deposit is already in Tempdec13 from its starting value, so only later
            ' months add one. Total deposits come to the start plus N deposits.
            If Tempnum1 > 1 Then
                Tempdec13 = Tempdec13 + Tempdec21

            End If

        Loop

        '==================== Loop Terminated because To large
        If Tempdec19 > Tempdec18 Then
            MessageBox.Show("Calculated Total greater than 999.9 Trillion - Try smaller numbers", "Calculation Error")
            Exit Sub
        End If


        '============ All Calculations complete - post results to fields ======================

        TotalInt.Text = Tempdec10.ToString("n2")     ' Loops exited successfully Place Total interest 
        '                                            into field
        Tempdec10 = CType(TotalInt.Text, Decimal)   ' Place total interest into variable 

        TotalDep.Text = Tempdec13.ToString("n2")     ' Loops exited successfully place total deposits
        '                                            in field
        Tempdec13 = CType(TotalDep.Text, Decimal)   ' Place total deposits into variable

        Tempdec12 = Tempdec10 + Tempdec13
        TotalAmt.Text = Tempdec12.ToString("n2")     ' Place total amount into field 


        '========= Divide by 1 trillion when appropriate for the total interest,
        '          deposits and amount =======================

        If Tempdec10 > Tempdec16 Then
            Tempdec17 = Tempdec10                   ' Use Tempdec17 to divide tempdec10
            Tempdec17 = Tempdec17 / Tempdec15
            TotalInt.Text = Tempdec17.ToString("n2") & " - Trillion"
        End If
        If Tempdec13 > Tempdec16 Then
            Tempdec17 = Tempdec13
            Tempdec17 = Tempdec17 / Tempdec15
            TotalDep.Text = Tempdec17.ToString("n2") & " - Trillion"
        End If
        If Tempdec12 > Tempdec16 Then
            Tempdec17 = Tempdec12
            Tempdec17 = Tempdec17 / Tempdec15
            TotalAmt.Text = Tempdec17.ToString("n2") & " - Trillion"
        End If

        ' Growth is measured against the starting amount plus the first deposit, not against all
        ' deposits. In the example, (1,223.11 - 1,100) / 1,100 * 100 = 11.19.
        Tempdec8 = ((Tempdec19 - Tempdec2) / Tempdec2) * 100
        ' Percentage growth switches to trillions only above 1,000,000,000,000 percent, a
        ' different threshold from the money fields.
        If Tempdec8 > Tempdec15 Then
            Tempdec8 = Tempdec8 / Tempdec15
            TotPctGrowth.Text = Tempdec8.ToString("n2") & " - Trillion"
        Else
            TotPctGrowth.Text = Tempdec8.ToString("n2")
        End If

        ' ================ Auto Copy only to Retirement Tab if selected by Menu ===========================

        If CopyMenu.Checked = True Then
            StartingAmtR.Text = Tempdec12.ToString("n2")  'Place Total Amount Field on Retirement Tab
            YrIntR.Text = YearlyInt.Text  'Place yearly interest entered for savings on Retirement Tab
            DrawR.Text = " "  'Clear the Monthly Draw on Retirement Tab
            LastPayment.Text = " "
            TotDrawR.Text = " "
            IntOnly.Text = " "
            FinalAns.Text = " "
            NumMonths.Text = " "

        End If

    End Sub


    ''' <summary>
    ''' Resetting to a single space matches the designer's initial text; Trim makes it empty again
    ''' on Calculate.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        '=================== Reset Savings Tab to spaces in the input and output fields  =================

        Me.StartingAmt.Text = " "
        Me.YearlyInt.Text = " "
        Me.MonthlyDep.Text = " "
        Me.YrPrd.Text = " "
        Me.MoPrd.Text = " "

        Me.TotalInt.Text = " "
        Me.TotalDep.Text = " "
        Me.TotalAmt.Text = " "
        Me.TotPctGrowth.Text = " "
        Me.StartingAmt.Focus()

    End Sub

    ''' <summary>
    ''' Simulates fixed draws taken at the start of each month, with interest then earned on what
    ''' remains, until less than one draw is left; that remainder becomes the last payment.
    ''' </summary>
    Private Sub btnCalcR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcR.Click

        '====================== Declare working variables:
        Dim Tempdec1 As Decimal                     'Monthly interest on the balance
        Dim TempNum1, TempNum2, TempNum3 As Int32   ' Months until paid, Years until paid,
        '                                             Running # of payments
        Dim tempstr1, TempStr3, Tempstr4 As String
        '                                            = used to replace in string
        '                                            = months until paid as text
        '                                            = months until paid as text
        Dim TempDec3, Tempdec4, TempDec5 As Decimal
        '                                      TempDec3 = saved monthly interest only
        '                                      Tempdec4 = saved starting balance
        '                                      TempDec5 = running balance
        Dim TempDec8, TempDec9, TempDec10, Tempdec11, Tempdec12 As Decimal
        '                                    = Total Amount Drawn
        '                                    = Total Interest
        '                                    = Monthly interest rounded to cents
        '                                    = Monthly Draw rounded to cents
        '                                    = Maximum Starting Amount
        Dim TempStr5, TempStr6, TempStr7, Tempstr8 As String
        '                               print formatting of interest, starting balance,
        '                               interest and monthly draw
        Dim Tempdec13, Tempdec14 As Decimal
        '                           = Large Balance: Maximum running total
        '                           = Truncation Field
        Dim Tempdec15, Tempdec16 As Decimal ' Truncation Test Factor, Truncation Division Factor
        Dim result1 As Decimal      'Decimal Result of months converted into years


        '================ Initialize Variables and Reset Fields ===============================
        Tempdec1 = 0
        TempDec9 = 0
        TempDec8 = 0
        TempDec5 = 0
        TempNum3 = 0
        result1 = 0
        Tempdec4 = 0
        TempDec3 = 0
        Tempdec12 = 1000000000000000@
        Tempdec15 = 199999999999999@
        Tempdec16 = 1000000000000@
        Tempdec13 = 999999999999999999@
        Tempdec14 = 0.00@
        TempDec10 = 0
        Tempdec11 = 0
        TempNum1 = 0
        TempNum2 = 0
        '================ Clear out all output fields ===========================
        LastPayment.Text = " "
        TotDrawR.Text = " "
        IntOnly.Text = " "
        FinalAns.Text = " "
        NumMonths.Text = " "
        Me.Refresh()


        '====== Remove all leading and trailing spaces ===========

        StartingAmtR.Text = Trim(StartingAmtR.Text)
        DrawR.Text = Trim(DrawR.Text)
        YrIntR.Text = Trim(YrIntR.Text)

        '==================== All Required Inputs must have an entry

        If StartingAmtR.Text = "" Or DrawR.Text = "" Or YrIntR.Text = "" Then
            MessageBox.Show("One or more required inputs are missing - Please try again", "Input Problem")
            Exit Sub

        End If

        '============= Remove commas from the amount fields ===============

        tempstr1 = StartingAmtR.Text
        tempstr1 = tempstr1.Replace(",", "")
        StartingAmtR.Text = tempstr1

        tempstr1 = DrawR.Text
        tempstr1 = tempstr1.Replace(",", "")
        DrawR.Text = tempstr1

        '============ Step 1: Convert Inputs to Decimals and validate entries
        '                    Starting Balance, Monthly Draw, Yearly Interest Rate
        Dim Tempdec18, Tempdec19, TempDec20 As Decimal   'Starting Balance, Monthly Draw, Yearly Int

        Try
            Tempdec18 = CType(StartingAmtR.Text, Decimal)
        Catch X As Exception
            MessageBox.Show("Invalid Starting Amount, Please try again", "Input Problem")
            StartingAmtR.Text = " "
            StartingAmtR.Focus()
            Exit Sub
        End Try


        ' As on the savings tab, formatting and re-parsing leaves the balance and draw rounded to
        ' cents for all later math.
        StartingAmtR.Text = Tempdec18.ToString("n2")  'Text system format of StartBal to text
        Tempdec18 = CType(StartingAmtR.Text, Decimal)   'Replace starting balance as decimal
        TempDec5 = Tempdec18

        Try
            Tempdec19 = CType(DrawR.Text, Decimal)  'Start Monthly Draw
        Catch X As Exception
            MessageBox.Show("Invalid Monthly Draw, Please try again", "Input Problem")
            DrawR.Text = " "
            DrawR.Focus()
            Exit Sub
        End Try

        DrawR.Text = Tempdec19.ToString("n2")    'Format draw for output set for text system
        Tempdec19 = CType(DrawR.Text, Decimal)  'Replace draw with decimal format

        Me.Refresh()    'Ok Display everything
        ' ===============================================================

        If TempDec5 > Tempdec12 Then
            MessageBox.Show("Maximum Starting Amount is 999.99 Trillion, Please try again", "Input Problem")
            StartingAmtR.Text = " "
            StartingAmtR.Focus()
            Exit Sub
        End If

        StartingAmtR.Text = TempDec5.ToString("n2")
        If TempDec5 < 0.01 Then
            MessageBox.Show("Minimum Starting Amount is 0.01, Please try again", "Input Problem")
            StartingAmtR.Text = " "
            StartingAmtR.Focus()
            Exit Sub
        End If

        StartingAmtR.Text = TempDec5.ToString("n2")

        ' Only zero is refused here. The interest check below also refuses any draw that is not
        ' above a month's interest.
        If Tempdec19 = 0 Then
            MessageBox.Show("Monthly Draw must be greater than zero, Please try again", "Input Problem")
            DrawR.Text = " "
            DrawR.Focus()
            Exit Sub
        End If

        Try
            TempDec20 = CType(YrIntR.Text, Decimal) ' Convert Yearly Interest to Decimal
        Catch X As Exception
            MessageBox.Show("Invalid Yearly Interest, Please try again", "Input Problem")
            YrIntR.Text = " "
            YrIntR.Focus()
            Exit Sub
        End Try

        If TempDec20 > 1000 Or TempDec20 < 0.01 Then
            MessageBox.Show("Invalid Interest rate - Valid range is .01% to 1000%, Please try again", "Input Problem")
            YrIntR.Text = " "
            YrIntR.Focus()
            Exit Sub
        End If

        '  ============= Convert User entry to Monthly Percentage ==============================

        TempDec20 = TempDec20 / 100
        TempDec20 = TempDec20 / 12

        '===================== Test that the Monthly Draw is more than the monthly interest

        Tempdec1 = TempDec5 * TempDec20     'Monthly Payment necessary to pay Interest Only
        ' Interest Only is shown from this unrounded value, while the comparison below uses its
        ' cent-rounded copy.
        TempDec3 = Tempdec1                 'Save Monthly Interest in Variable Decimal3
        TempStr5 = Tempdec1.ToString("n2")  'Format Monthly Interest for message
        Tempdec4 = TempDec5                 'Save Starting Balance
        TempStr6 = Tempdec4.ToString("n2")  'Format Starting Balance for message
        TempStr7 = Tempdec1.ToString("n2")  'Format Monthly Payment Needed 
        Tempstr8 = Tempdec19.ToString("n2") 'Format Monthly Draw
        TempDec10 = CType(TempStr7, Decimal)    'Use as Decimal placeholder
        Tempdec11 = CType(Tempstr8, Decimal)    'Monthly payment to decimal

        'Monthly payment sent < Monthly payment needed to pay interest

        If TempDec10 >= Tempdec11 Then
            System.Windows.Forms.MessageBox.Show("The minimum monthly draw value must be greater than " & TempStr5 & " or the Starting Amount will never be reduced", "Input Problem")
            DrawR.Text = " " 'Set the Draw as Unusable entry
            DrawR.Focus()

        ElseIf Tempdec19 > Tempdec4 Then

            System.Windows.Forms.MessageBox.Show("The maximum monthly draw must be less than or equal to " & TempStr6, "Input Problem")
            DrawR.Text = " " 'Set the Draw as Unusable entry
            DrawR.Focus()

        Else
            'if < then continue

            '=====================================================================================
            TempNum1 = CInt(TempDec5 / Tempdec11)  ' Tempnum1 = Months until paid

            TempNum2 = CType(TempNum1 / 12, Integer) ' Calculate # of years from number months

            TempStr3 = TempNum1.ToString("n2")
            Tempstr4 = TempNum1.ToString("n2")

            '================ max loops = 50,000 months 
            If TempNum1 > 50000 Then

                System.Windows.Forms.MessageBox.Show("Calculation detail not shown for Monthly Draw payments exceeding 4,200 Years - Please enter a larger amount for Monthly Draw", "Calculation Error")
                DrawR.Text = " "    'Set the Draw as Unusable entry
                DrawR.Focus()
                Exit Sub
            End If

            ' Exits when less than one full draw remains, or when a running total passes
            ' 999,999,999,999,999,999.
            Do Until TempDec5 < Tempdec19 Or TempDec8 > Tempdec13 Or TempDec9 > Tempdec13

                ' Interest is figured after the draw, on the reduced balance.
                TempDec5 = TempDec5 - Tempdec19  ' Reduce Balance by payment

                Tempdec1 = TempDec5 * TempDec20    'Monthly Interest on the reduced balance

                TempDec8 = TempDec8 + Tempdec19  'Keep Running total of amount drawn
                TempDec5 = TempDec5 + Tempdec1     'Month end balance
                TempDec9 = TempDec9 + Tempdec1   ' Keep Running total of interest

                TempNum3 = TempNum3 + 1         'Keep Running # of payments

            Loop

            If TempDec8 > Tempdec13 Or TempDec9 > Tempdec13 Then
                MessageBox.Show("Calculated Total greater than 999,999.9 Trillion - Try smaller numbers", "Calculation Error")

                Exit Sub

            End If

            ' The remainder is the final partial payment, so Total Draw includes it while Months
            ' Paid does not count it. Example: 1,000 at 12% with a 600 draw: 600 leaves 400, which
            ' earns 4.00 to reach 404. Total Draw is 1,004.00, Last Payment 404.00, Months Paid 1.
            ' A draw equal to the balance ends after one month with a last payment of 0.00.
            TempDec8 = TempDec8 + TempDec5 ' Add last payment to total Drawn

            '======================================================================
            'Numerical outputs to fields being entered starting here ...........
            '======================================================================
            TotDrawR.Text = TempDec8.ToString("n2")     'Total Amount Drawn
            IntOnly.Text = TempDec3.ToString("n2")      'Monthly Interest Only is placed into Tab
            LastPayment.Text = TempDec5.ToString("n2")  'Last Payment is placed into Tab
            NumMonths.Text = TempNum3.ToString("n0")    ' Place Months in answer


            'Decimal Result for answer if 1000's of years
            '-------------------------------------------------------
            result1 = CType(TempNum3 / 12, Decimal) 'Convert # of months into years
            FinalAns.Text = result1.ToString("n2")  ' Place # of years in answer

            '-------------------------------------------------------
            '================= Place complete totals in Trillions when large
            '---------------------------------------------------------
            If TempDec8 > Tempdec15 Then
                'Check to see if Total Drawn is large
                'if so show it in Trillions
                Tempdec14 = TempDec8
                Tempdec14 = Tempdec14 / Tempdec16
                TotDrawR.Text = Tempdec14.ToString("n2") & " - Trillion"
            End If
            ' Interest Only and Last Payment use the same threshold and trillion division as Total
            ' Draw.
            If TempDec3 > Tempdec15 Then
                'Check to see if Interest Only is large
                'if so show it in Trillions
                Tempdec14 = TempDec3
                Tempdec14 = Tempdec14 / Tempdec16
                IntOnly.Text = Tempdec14.ToString("n2") & " - Trillion"
            End If

            If TempDec5 > Tempdec15 Then
                'Check to see if Last Payment is large
                'if so show it in Trillions
                Tempdec14 = TempDec5
                Tempdec14 = Tempdec14 / Tempdec16
                LastPayment.Text = Tempdec14.ToString("n2") & " - Trillion"
            End If
            Me.Refresh()
        End If
    End Sub

    Private Sub btnClearR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearR.Click
        '=================== Reset Retirement Tab to spaces in the input and output fields

        StartingAmtR.Text = " "
        YrIntR.Text = " "
        DrawR.Text = " "
        LastPayment.Text = " "
        TotDrawR.Text = " "
        IntOnly.Text = " "
        FinalAns.Text = " "
        NumMonths.Text = " "


        StartingAmtR.Focus()

    End Sub

    Private Sub StartingAmt_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles StartingAmt.KeyPress

        'Allows only 0-9 and control characters

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            'check for decimal point ( only a single decimal point allowed)
            If e.KeyChar <> "." Or StartingAmt.Text.IndexOf(".") <> -1 Then
                e.Handled = True
                System.Windows.Forms.MessageBox.Show("This is a numeric entry - Please enter only 0 - 9 and/or one decimal point", "Input Problem")
            End If
        End If

    End Sub

    Private Sub MonthlyDep_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MonthlyDep.KeyPress
        'Allows only 0-9 and control characters

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            'check for decimal point ( only a single decimal point allowed)
            If e.KeyChar <> "." Or MonthlyDep.Text.IndexOf(".") <> -1 Then
                e.Handled = True
                System.Windows.Forms.MessageBox.Show("This is a numeric entry - Please enter only 0 - 9 and/or one decimal point", "Input Problem")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Period fields take digits only, with no decimal point.
    ''' </summary>
    Private Sub YrPrd_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles YrPrd.KeyPress
        'Allows only 0-9 and control characters

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            System.Windows.Forms.MessageBox.Show("This is a numeric entry - Please enter only 0 - 9", "Input Problem")
        End If
    End Sub

    Private Sub YearlyInt_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles YearlyInt.KeyPress
        'Allows only 0-9 and control characters

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            'check for decimal point ( only a single decimal point allowed)
            If e.KeyChar <> "." Or YearlyInt.Text.IndexOf(".") <> -1 Then
                e.Handled = True
                System.Windows.Forms.MessageBox.Show("This is a numeric entry - Please enter only 0 - 9 and/or one decimal point", "Input Problem")
            End If
        End If
    End Sub

    Private Sub StartingAmtR_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles StartingAmtR.KeyPress
        'Allows only 0-9 and control characters

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            'check for decimal point ( only a single decimal point allowed)
            If e.KeyChar <> "." Or StartingAmtR.Text.IndexOf(".") <> -1 Then
                e.Handled = True
                System.Windows.Forms.MessageBox.Show("This is a numeric entry - Please enter only 0 - 9 and/or one decimal point", "Input Problem")
            End If
        End If
    End Sub

    Private Sub YrIntR_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles YrIntR.KeyPress
        'Allows only 0-9 and control characters

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            'check for decimal point ( only a single decimal point allowed)
            If e.KeyChar <> "." Or YrIntR.Text.IndexOf(".") <> -1 Then
                e.Handled = True
                System.Windows.Forms.MessageBox.Show("This is a numeric entry - Please enter only 0 - 9 and/or one decimal point", "Input Problem")
            End If
        End If
    End Sub


    Private Sub DrawR_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DrawR.KeyPress
        'Allows only 0-9 and control characters

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            'check for decimal point ( only a single decimal point allowed)
            If e.KeyChar <> "." Or DrawR.Text.IndexOf(".") <> -1 Then
                e.Handled = True
                System.Windows.Forms.MessageBox.Show("This is a numeric entry - Please enter only 0 - 9 and/or one decimal point", "Input Problem")
            End If
        End If

    End Sub

    Private Sub MoPrd_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MoPrd.KeyPress
        'Allows only 0-9 and control characters

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            System.Windows.Forms.MessageBox.Show("This is a numeric entry - Please enter only 0 - 9", "Input Problem")
        End If

    End Sub

    ''' <summary>
    ''' The two copy items act as a pair with exactly one checked; Copy starts checked.
    ''' </summary>
    Private Sub CopyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenu.Click

        CopyMenu.Checked = True
        NoCopyMenu.Checked = False

    End Sub

    Private Sub NoCopyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoCopyMenu.Click

        NoCopyMenu.Checked = True
        CopyMenu.Checked = False

    End Sub

    ''' <summary>
    ''' Runs the trial check before the form is used. Any file or parse failure shows a message and
    ''' disposes the form.
    ''' </summary>
    Private Sub form1_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            Dim StringPass As String
            Dim RootDir As String = "windows"
            Dim WindowsDir As New IO.DirectoryInfo(RootDir)
            Dim InitDir As String = WindowsDir.Root.Name
            Dim TheDate As DateTime
            Dim TheDate2 As DateTime
            Dim FilePath As String
            Dim fs As System.IO.StreamReader 'Open File
            Dim fsw As System.IO.StreamWriter 'Open File
            Dim BulkFile As String
            Dim userinput As String
            Dim f As System.IO.FileInfo

            ' "windows" is resolved against the current working directory. When that folder is
            ' absent the file goes at the root of the same drive, so where the trial file lives
            ' depends on where the program is started from.
            If WindowsDir.Exists Then
                FilePath = "windows\win_melnedex.txt"
            Else
                FilePath = InitDir & "win_melnedex.txt"
            End If

            f = New System.IO.FileInfo(FilePath)
            userinput = " "
            StartingAmt.Focus()

            TheDate = Now
            TheDate2 = Now
            TheDate = TheDate.AddDays(32)   ' Add 32 days to starting date

            ' GoodTillDate is replaced from the file whenever the file exists, so this computed
            ' value only matters on first run.
            GoodTillDate = TheDate.ToString("yyyy/MM/dd")
            TodaysDate = TheDate2.ToString("yyyy/MM/dd")
            If f.Exists = False Then
                ' First run only: the expiry 32 days ahead is written once, and later starts never
                ' move it forward.
                fsw = System.IO.File.CreateText(FilePath)
                fsw.WriteLine(GoodTillDate)
                fsw.Close()
            Else
                fs = System.IO.File.OpenText(FilePath)
                BulkFile = fs.ReadToEnd
                ' Only the first ten characters are read, which is exactly one date in
                ' "yyyy/MM/dd" form. A shorter file throws here and ends in the Catch below, which
                ' disposes the form.
                StringPass = BulkFile.Substring(0, 10)
                GoodTillDate = StringPass
                fs.Close()
                ' The dates are fixed-width, zero-padded year, month, day text built with the same
                ' format, so plain string comparison orders them like dates. Today sorting after
                ' the stored date means the trial has ended.
                If TodaysDate > GoodTillDate Then
                    userinput = InputBox("Please Enter Registration Key - Press OK ")
                    If userinput = "<REGISTRATION-KEY>" Then
                        System.IO.File.Delete(FilePath)
                        fsw = System.IO.File.CreateText(FilePath)
                        ' This fixed far-future date is never passed by the trial comparison, and
                        ' the registration menu treats it as the registered state. It must stay
                        ' identical everywhere it is written or checked.
                        fsw.WriteLine("9999/12/31")
                        fsw.Close()
                        MessageBox.Show("Thank You !!!", "Registration Complete ")
                    Else
                        MessageBox.Show("Incorrect Registration Key - Please Try Again", "Registration Problem")
                        ' Disposing the form during Load leaves the calculator unusable after a
                        ' wrong key on an expired trial.
                        Me.Dispose()
                    End If
                End If
            End If
        Catch e2 As Exception
            MessageBox.Show("We're Sorry but this program could not load - Please contact BrateTro Software", "Program Load Problem")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Offers registration at any time. A missing trial file is first created with a fresh 32 day
    ''' expiry. A stored registered date only reports that state, and a wrong key disposes the form
    ''' only when the trial has expired.
    ''' </summary>
    Private Sub RegIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegIt.Click
        Try

            Dim FilePath As String = "windows\win_melnedex.txt"
            Dim RootDir As String = "windows"
            Dim WindowsDir As New IO.DirectoryInfo(RootDir)
            Dim InitDir As String = WindowsDir.Root.Name
            Dim TheDate As DateTime
            Dim TheDate2 As DateTime
            Dim fs As System.IO.StreamReader 'Open File
            Dim fsw As System.IO.StreamWriter 'Open File
            Dim temps1, bulkfile As String
            Dim userinput As String
            Dim f As System.IO.FileInfo

            If WindowsDir.Exists Then
                FilePath = "windows\win_melnedex.txt"
            Else
                FilePath = InitDir & "win_melnedex.txt"
            End If


            f = New System.IO.FileInfo(FilePath)
            userinput = " "
            TheDate = Now
            TheDate2 = Now
            TheDate = TheDate.AddDays(32)   ' Add 32 days to starting date
            GoodTillDate = TheDate.ToString("yyyy/MM/dd")
            TodaysDate = TheDate2.ToString("yyyy/MM/dd")


            If f.Exists = False Then
                fsw = System.IO.File.CreateText(FilePath)
                fsw.WriteLine(GoodTillDate)
                fsw.Close()
                fs = System.IO.File.OpenText(FilePath)
                bulkfile = fs.ReadToEnd
                temps1 = bulkfile.Substring(0, 10)
                GoodTillDate = temps1
                fs.Close()

                userinput = InputBox("Please Enter Registration Key - Press OK ")
                If userinput = "<REGISTRATION-KEY>" Then
                    System.IO.File.Delete(FilePath)
                    fsw = System.IO.File.CreateText(FilePath)
                    fsw.WriteLine("9999/12/31")
                    fsw.Close()
                    MessageBox.Show("Thank You !!!", "Registration Complete ")
                Else
                    MessageBox.Show("Incorrect Registration Key - Please Try Again", "Registration Problem")
                End If
            Else
                fs = System.IO.File.OpenText(FilePath)
                bulkfile = fs.ReadToEnd()
                temps1 = bulkfile.Substring(0, 10)
                GoodTillDate = temps1
                fs.Close()
                If TodaysDate > GoodTillDate Then
                    userinput = InputBox("Please Enter Registration Key - Press OK ")
                    If userinput = "<REGISTRATION-KEY>" Then
                        System.IO.File.Delete(FilePath)
                        fsw = System.IO.File.CreateText(FilePath)
                        fsw.WriteLine("9999/12/31")
                        fsw.Close()
                        MessageBox.Show("Thank You !!!", "Registration Complete ")
                    Else
                        MessageBox.Show("Incorrect Registration Key - Please Try Again", "Registration Problem")
                        Me.Dispose()
                    End If
                Else
                    If GoodTillDate = "9999/12/31" Then
                        MessageBox.Show("This program is already registered", "Registration Complete")

                    Else
                        userinput = InputBox("Please Enter Registration Key - Press OK ")

                        If userinput = "<REGISTRATION-KEY>" Then
                            System.IO.File.Delete(FilePath)
                            fsw = System.IO.File.CreateText(FilePath)
                            fsw.WriteLine("9999/12/31")
                            fsw.Close()
                            MessageBox.Show("Thank You !!!", "Registration Complete ")
                        Else
                            MessageBox.Show("Incorrect Registration Key - Please Try Again", "Registration Problem")
                        End If
                    End If

                End If
            End If
        Catch e3 As Exception
            MessageBox.Show("We're Sorry but this program could not load - Please contact BrateTro Software", "Program Load Problem")
            Me.Dispose()
        End Try

    End Sub
End Class
