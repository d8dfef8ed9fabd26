''' <summary>
''' Drives the real Form1 as the program shows it, each test from a fresh working folder with a
''' "windows" subfolder, so every test begins inside a fresh trial.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Relative path, resolved against the current directory that the constructor points at the
    ''' test's own temporary folder, so each test reads and writes its own copy of the trial file.
    ''' </summary>
    Private Const TrialFile As String = "windows\win_melnedex.txt"
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly StartFolder As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' Collects the text of every dialog that Answering closes, in the order they appeared, for the
    ''' whole test; the assertions compare it by position and count.
    ''' </summary>
    Private ReadOnly Seen As New List(Of String)
    Private ReadOnly Form As Form1

    Public Sub New()
        ' The "windows" subfolder must exist before the form starts, because the trial file lives
        ' inside it.
        Directory.CreateDirectory(Path.Combine(Folder, "windows"))
        Directory.SetCurrentDirectory(Folder)
        ' With the invariant culture, "/" in the date format and the "," and "." in amounts such
        ' as "1,200.00" come out as written, whatever the machine's regional settings are.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Form = New Form1()
    End Sub

    ''' <summary>
    ''' The form is disposed first, then the old current directory is restored, then the temporary
    ''' folder is deleted; the folder may not be deletable while it is still the current directory.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Directory.SetCurrentDirectory(StartFolder)
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Runs an action while a timer answers each modal dialog it opens: the dialog's text is
    ''' recorded, the reply is typed into any text box it has, and it is closed with OK.
    ''' </summary>
    Private Sub Answering(action As Action, Optional reply As String = "")
        ' A Forms timer ticks on the UI thread, so it only fires while a message loop runs, such
        ' as a modal dialog's loop inside action; after action returns, the Using block stops and
        ' disposes it.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If dialog Is Form OrElse Not dialog.Visible Then Continue For
                        ' When a dialog has a private msgbox_text field, that text is recorded;
                        ' otherwise the texts of its controls are joined with spaces.
                        Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        Seen.Add(If(text IsNot Nothing, CStr(text.GetValue(dialog)),
                                    String.Join(" ", dialog.Controls.Cast(Of Control).Select(Function(c) c.Text))))
                        For Each box In dialog.Controls.OfType(Of TextBox)()
                            box.Text = reply
                        Next
                        ' Setting DialogResult on a modal form closes it and returns control to
                        ' the code that opened it.
                        dialog.DialogResult = DialogResult.OK
                    Next
                End Sub
            timer.Start()
            action()
        End Using
    End Sub

    Private Sub Show()
        Answering(Sub() Form.Show())
        ' Lets messages queued during Show, such as its load and paint work, run before the test
        ' reads the form.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub StartShowsBothTabsAndBeginsTheTrial()
        Show()
        Assert.Empty(Seen)
        Assert.Equal("SR Calculator", Form.Text)
        Assert.Equal({"Savings", "Retirement"}, Form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.Equal(Now.AddDays(32).ToString("yyyy/MM/dd"), File.ReadAllLines(TrialFile)(0))
    End Sub

    Private Sub Savings(starting As String, deposit As String, interest As String, years As String, months As String)
        Form.TabControl1.SelectedTab = Form.TabPage1
        Form.StartingAmt.Text = starting
        Form.MonthlyDep.Text = deposit
        Form.YearlyInt.Text = interest
        Form.YrPrd.Text = years
        Form.MoPrd.Text = months
        Answering(Sub() Form.btnCalc.PerformClick())
    End Sub

    Private Sub Retirement(starting As String, interest As String, draw As String)
        Form.TabControl1.SelectedTab = Form.TabPage2
        Form.StartingAmtR.Text = starting
        Form.YrIntR.Text = interest
        Form.DrawR.Text = draw
        Answering(Sub() Form.btnCalcR.PerformClick())
    End Sub

    Private Function SavingsResults() As String()
        Return {Form.TotalDep.Text, Form.TotalInt.Text, Form.TotalAmt.Text, Form.TotPctGrowth.Text}
    End Function

    Private Function RetirementResults() As String()
        Return {Form.TotDrawR.Text, Form.IntOnly.Text, Form.LastPayment.Text, Form.NumMonths.Text, Form.FinalAns.Text}
    End Function

    <Fact>
    Public Sub SavingsCalculateCompoundsMonthlyAndRefusesBadInput()
        Show()
        Savings("1000", "100", "12", "0", "2")
        Assert.Empty(Seen)
        ' The expected values match depositing first and then adding 1% a month: 1100 × 1.01 =
        ' 1111, plus 100 is 1211, × 1.01 = 1223.11. Total deposits are 1000 + 2 × 100 = 1200, and
        ' interest is 23.11.
        Assert.Equal({"1,200.00", "23.11", "1,223.11", "11.19"}, SavingsResults())
        ' After a successful calculation the inputs are expected to be reformatted with two
        ' decimals.
        Assert.Equal({"1,000.00", "100.00"}, {Form.StartingAmt.Text, Form.MonthlyDep.Text})

        ' These three calls fail for a blank rate, a rate of 1001, which is above 1000, and a
        ' period of zero years and zero months. Each failure adds exactly one message.
        Savings("1000", "100", "", "0", "2")
        Savings("1000", "100", "1001", "0", "2")
        Savings("1000", "100", "12", "0", "0")
        Assert.Equal({"One or more required inputs are missing - Please try again",
                      "Invalid Interest rate - Valid range is .01% to 1000%, Please try again",
                      "Invalid On Deposit period - Range is 1 month to 2,000 Years, Please try again"}, Seen)
        ' A refused calculation leaves the results as a single space, not an empty string.
        Assert.Equal({" ", " ", " ", " "}, SavingsResults())
    End Sub

    <Fact>
    Public Sub SavingsClearBlanksInputsAndResults()
        Show()
        Savings("1000", "100", "12", "0", "2")
        Form.btnClear.PerformClick()
        Assert.Equal({" ", " ", " ", " ", " "}, {Form.StartingAmt.Text, Form.MonthlyDep.Text, Form.YearlyInt.Text, Form.YrPrd.Text, Form.MoPrd.Text})
        Assert.Equal({" ", " ", " ", " "}, SavingsResults())
    End Sub

    <Fact>
    Public Sub EditMenuChoosesWhetherSavingsAreCopiedToRetirement()
        Show()
        Savings("1000", "100", "12", "0", "2")
        ' Copying is on from the start, so the savings total and rate are expected in the
        ' retirement inputs.
        Assert.Equal({"1,223.11", "12"}, {Form.StartingAmtR.Text, Form.YrIntR.Text})

        Form.NoCopyMenu.PerformClick()
        ' The two menu items behave as a pair: checking one clears the other.
        Assert.Equal({False, True}, {Form.CopyMenu.Checked, Form.NoCopyMenu.Checked})
        Savings("500", "0", "6", "1", "0")
        Assert.Equal({"1,223.11", "12"}, {Form.StartingAmtR.Text, Form.YrIntR.Text})

        Form.CopyMenu.PerformClick()
        Assert.Equal({True, False}, {Form.CopyMenu.Checked, Form.NoCopyMenu.Checked})
    End Sub

    <Fact>
    Public Sub RetirementCalculateDrawsDownAndRefusesBadDraws()
        Show()
        Retirement("1000", "12", "600")
        Assert.Empty(Seen)
        ' The expected values match drawing 600 first, which leaves 400, then adding 1%, which
        ' makes 404. That 404 becomes a last payment after one more month, so the total drawn is
        ' 1004. Interest-only is 1000 × 12% / 12 = 10.
        Assert.Equal({"1,004.00", "10.00", "404.00", "1", "0.08"}, RetirementResults())

        ' A draw of 10 only equals the interest-only amount and is refused, and 1001 exceeds the
        ' starting amount of 1000.
        Retirement("1000", "12", "10")
        Retirement("1000", "12", "1001")
        Assert.Equal({"The minimum monthly draw value must be greater than 10.00 or the Starting Amount will never be reduced",
                      "The maximum monthly draw must be less than or equal to 1,000.00"}, Seen)
        Assert.Equal({" ", " ", " ", " ", " "}, RetirementResults())
    End Sub

    <Fact>
    Public Sub RetirementClearBlanksInputsAndResults()
        Show()
        Retirement("1000", "12", "600")
        Form.btnClearR.PerformClick()
        Assert.Equal({" ", " ", " "}, {Form.StartingAmtR.Text, Form.YrIntR.Text, Form.DrawR.Text})
        Assert.Equal({" ", " ", " ", " ", " "}, RetirementResults())
    End Sub

    ''' <summary>Keys a character through the text box's own KeyPress; True when it is refused.</summary>
    Private Function Refused(box As TextBox, key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        ' OnKeyPress is protected, so reflection raises the box's own KeyPress handlers as if the
        ' key were typed. It runs inside Answering because a refused key opens a dialog.
        Answering(Sub() GetType(TextBox).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {e}))
        Return e.Handled
    End Function

    <Fact>
    Public Sub EntryFieldsTakeOnlyNumbers()
        Show()
        For Each box In {Form.StartingAmt, Form.MonthlyDep, Form.YearlyInt, Form.StartingAmtR, Form.YrIntR, Form.DrawR}
            box.Text = "12"
            Assert.True(Refused(box, "a"c))
            Assert.False(Refused(box, "."c))
            box.Text = "1.2"
            Assert.True(Refused(box, "."c))
            Assert.False(Refused(box, "3"c))
        Next
        For Each box In {Form.YrPrd, Form.MoPrd}
            Assert.True(Refused(box, "."c))
            Assert.False(Refused(box, "3"c))
        Next
        ' Six decimal boxes refuse two keys each, making 12 messages. The two period boxes refuse
        ' only the point, making 2.
        Assert.Equal(Enumerable.Repeat("This is a numeric entry - Please enter only 0 - 9 and/or one decimal point", 12).
                     Concat(Enumerable.Repeat("This is a numeric entry - Please enter only 0 - 9", 2)), Seen)
    End Sub

    <Fact>
    Public Sub ExpiredTrialAsksForTheKeyAndClosesOnAWrongOne()
        ' A date far in the past makes the trial expired, so starting asks for a key.
        File.WriteAllText(TrialFile, "2000/01/01")
        Try
            ' Show is expected to fail after the form closes itself, so the exception is swallowed
            ' and the checks look only at what was seen.
            Answering(Sub() Form.Show(), "wrong")
        Catch ex As Exception
        End Try
        Assert.True(Form.IsDisposed)
        Assert.Contains("Please Enter Registration Key", Seen(0))
        Assert.Equal("Incorrect Registration Key - Please Try Again", Seen(1))
    End Sub

    <Fact>
    Public Sub ShortTrialFileStopsTheStart()
        ' A date missing its day is expected to stop the start with a single load-failure message.
        File.WriteAllText(TrialFile, "2000/01")
        Try
            Answering(Sub() Form.Show())
        Catch ex As Exception
        End Try
        Assert.True(Form.IsDisposed)
        Assert.Contains("could not load", Assert.Single(Seen))
    End Sub

    <Fact>
    Public Sub RegisterDuringTheTrialRefusesAWrongKeyAndKeepsTheForm()
        Show()
        Answering(Sub() Form.RegIt.PerformClick(), "wrong")
        ' The trial file is deleted between the two attempts, and the assertion below expects it
        ' to exist again with a date 32 days ahead.
        File.Delete(TrialFile)
        Answering(Sub() Form.RegIt.PerformClick(), "wrong")
        Assert.Equal(Now.AddDays(32).ToString("yyyy/MM/dd"), File.ReadAllLines(TrialFile)(0))
        ' There are four messages: a prompt and a refusal for each of the two attempts.
        Assert.Equal(4, Seen.Count)
        Assert.All({Seen(0), Seen(2)}, Sub(asked) Assert.Contains("Please Enter Registration Key", asked))
        Assert.All({Seen(1), Seen(3)}, Sub(told) Assert.Equal("Incorrect Registration Key - Please Try Again", told))
        Assert.False(Form.IsDisposed)
    End Sub
End Class
