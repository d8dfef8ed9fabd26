Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents FileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RegIt As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents NoCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents StartingAmt As System.Windows.Forms.TextBox
    Friend WithEvents MoPrd As System.Windows.Forms.TextBox
    Friend WithEvents YrPrd As System.Windows.Forms.TextBox
    Friend WithEvents MonthlyDep As System.Windows.Forms.TextBox
    Friend WithEvents YearlyInt As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TotalInt As System.Windows.Forms.Label
    Friend WithEvents TotalDep As System.Windows.Forms.Label
    Friend WithEvents TotPctGrowth As System.Windows.Forms.Label
    Friend WithEvents TotalAmt As System.Windows.Forms.Label
    Friend WithEvents DrawR As System.Windows.Forms.TextBox
    Friend WithEvents YrIntR As System.Windows.Forms.TextBox
    Friend WithEvents StartingAmtR As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnClearR As System.Windows.Forms.Button
    Friend WithEvents btnCalcR As System.Windows.Forms.Button
    Friend WithEvents FinalAns As System.Windows.Forms.Label
    Friend WithEvents NumMonths As System.Windows.Forms.Label
    Friend WithEvents LastPayment As System.Windows.Forms.Label
    Friend WithEvents IntOnly As System.Windows.Forms.Label
    Friend WithEvents TotDrawR As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.FileMenu = New System.Windows.Forms.MenuItem
        Me.RegIt = New System.Windows.Forms.MenuItem
        Me.EditMenu = New System.Windows.Forms.MenuItem
        Me.CopyMenu = New System.Windows.Forms.MenuItem
        Me.NoCopyMenu = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TotPctGrowth = New System.Windows.Forms.Label
        Me.TotalAmt = New System.Windows.Forms.Label
        Me.TotalInt = New System.Windows.Forms.Label
        Me.TotalDep = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnCalc = New System.Windows.Forms.Button
        Me.MoPrd = New System.Windows.Forms.TextBox
        Me.YrPrd = New System.Windows.Forms.TextBox
        Me.MonthlyDep = New System.Windows.Forms.TextBox
        Me.YearlyInt = New System.Windows.Forms.TextBox
        Me.StartingAmt = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnClearR = New System.Windows.Forms.Button
        Me.btnCalcR = New System.Windows.Forms.Button
        Me.FinalAns = New System.Windows.Forms.Label
        Me.NumMonths = New System.Windows.Forms.Label
        Me.LastPayment = New System.Windows.Forms.Label
        Me.IntOnly = New System.Windows.Forms.Label
        Me.TotDrawR = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.DrawR = New System.Windows.Forms.TextBox
        Me.YrIntR = New System.Windows.Forms.TextBox
        Me.StartingAmtR = New System.Windows.Forms.TextBox
        Me.MainMenu1.MenuItems.Add(Me.FileMenu)
        Me.MainMenu1.MenuItems.Add(Me.EditMenu)
        Me.FileMenu.MenuItems.Add(Me.RegIt)
        Me.FileMenu.Text = "File"
        Me.RegIt.Text = "Register SR-Calc"
        Me.EditMenu.MenuItems.Add(Me.CopyMenu)
        Me.EditMenu.MenuItems.Add(Me.NoCopyMenu)
        Me.EditMenu.Text = "Edit"
        Me.CopyMenu.Checked = True
        Me.CopyMenu.Text = "Copy Data to Retirement Tab"
        Me.NoCopyMenu.Text = "Don't Copy Data to Retirement Tab"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Info
        Me.TabPage1.Controls.Add(Me.StartingAmt)
        Me.TabPage1.Controls.Add(Me.YearlyInt)
        Me.TabPage1.Controls.Add(Me.MonthlyDep)
        Me.TabPage1.Controls.Add(Me.YrPrd)
        Me.TabPage1.Controls.Add(Me.MoPrd)
        Me.TabPage1.Controls.Add(Me.TotPctGrowth)
        Me.TabPage1.Controls.Add(Me.TotalAmt)
        Me.TabPage1.Controls.Add(Me.TotalInt)
        Me.TabPage1.Controls.Add(Me.TotalDep)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.btnClear)
        Me.TabPage1.Controls.Add(Me.btnCalc)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Size = New System.Drawing.Size(240, 245)
        Me.TabPage1.Text = "Savings"
        Me.TotPctGrowth.Location = New System.Drawing.Point(93, 195)
        Me.TotPctGrowth.Size = New System.Drawing.Size(140, 16)
        Me.TotPctGrowth.Text = " "
        Me.TotPctGrowth.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TotalAmt.Location = New System.Drawing.Point(93, 179)
        Me.TotalAmt.Size = New System.Drawing.Size(140, 16)
        Me.TotalAmt.Text = " "
        Me.TotalAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TotalInt.Location = New System.Drawing.Point(93, 163)
        Me.TotalInt.Size = New System.Drawing.Size(140, 16)
        Me.TotalInt.Text = " "
        Me.TotalInt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TotalDep.Location = New System.Drawing.Point(93, 147)
        Me.TotalDep.Size = New System.Drawing.Size(140, 16)
        Me.TotalDep.Text = " "
        Me.TotalDep.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label8.Location = New System.Drawing.Point(7, 195)
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.Text = "Total Pct"
        Me.Label7.Location = New System.Drawing.Point(7, 179)
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.Text = "Total Amount"
        Me.Label6.Location = New System.Drawing.Point(7, 163)
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.Text = "Total Interest"
        Me.Label5.Location = New System.Drawing.Point(7, 147)
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.Text = "Total Deposit"
        Me.Label4.Location = New System.Drawing.Point(7, 100)
        Me.Label4.Size = New System.Drawing.Size(171, 16)
        Me.Label4.Text = "Years  /  Months on Deposit"
        Me.Label3.Location = New System.Drawing.Point(7, 53)
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.Text = "Monthly Deposit"
        Me.Label2.Location = New System.Drawing.Point(143, 6)
        Me.Label2.Size = New System.Drawing.Size(90, 16)
        Me.Label2.Text = "Yearly Interest"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Location = New System.Drawing.Point(7, 6)
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.Text = "Starting Amount"
        Me.btnClear.Location = New System.Drawing.Point(161, 217)
        Me.btnClear.Size = New System.Drawing.Size(72, 20)
        Me.btnClear.Text = "Clear"
        Me.btnCalc.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnCalc.ForeColor = System.Drawing.SystemColors.Info
        Me.btnCalc.Location = New System.Drawing.Point(7, 217)
        Me.btnCalc.Size = New System.Drawing.Size(72, 20)
        Me.btnCalc.Text = "Calculate"
        Me.MoPrd.Location = New System.Drawing.Point(62, 119)
        Me.MoPrd.MaxLength = 5
        Me.MoPrd.Size = New System.Drawing.Size(45, 21)
        Me.MoPrd.Text = " "
        Me.YrPrd.Location = New System.Drawing.Point(7, 119)
        Me.YrPrd.MaxLength = 5
        Me.YrPrd.Size = New System.Drawing.Size(45, 21)
        Me.YrPrd.Text = " "
        Me.MonthlyDep.Location = New System.Drawing.Point(7, 72)
        Me.MonthlyDep.MaxLength = 22
        Me.MonthlyDep.Size = New System.Drawing.Size(148, 21)
        Me.MonthlyDep.Text = " "
        Me.YearlyInt.Location = New System.Drawing.Point(173, 25)
        Me.YearlyInt.MaxLength = 8
        Me.YearlyInt.Size = New System.Drawing.Size(60, 21)
        Me.YearlyInt.Text = " "
        Me.StartingAmt.Location = New System.Drawing.Point(7, 25)
        Me.StartingAmt.MaxLength = 22
        Me.StartingAmt.Size = New System.Drawing.Size(148, 21)
        Me.StartingAmt.Text = " "
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Info
        Me.TabPage2.Controls.Add(Me.StartingAmtR)
        Me.TabPage2.Controls.Add(Me.YrIntR)
        Me.TabPage2.Controls.Add(Me.DrawR)
        Me.TabPage2.Controls.Add(Me.btnClearR)
        Me.TabPage2.Controls.Add(Me.btnCalcR)
        Me.TabPage2.Controls.Add(Me.FinalAns)
        Me.TabPage2.Controls.Add(Me.NumMonths)
        Me.TabPage2.Controls.Add(Me.LastPayment)
        Me.TabPage2.Controls.Add(Me.IntOnly)
        Me.TabPage2.Controls.Add(Me.TotDrawR)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Size = New System.Drawing.Size(240, 245)
        Me.TabPage2.Text = "Retirement"
        Me.btnClearR.Location = New System.Drawing.Point(161, 217)
        Me.btnClearR.Size = New System.Drawing.Size(72, 20)
        Me.btnClearR.Text = "Clear"
        Me.btnCalcR.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnCalcR.ForeColor = System.Drawing.SystemColors.Info
        Me.btnCalcR.Location = New System.Drawing.Point(7, 217)
        Me.btnCalcR.Size = New System.Drawing.Size(72, 20)
        Me.btnCalcR.Text = "Calculate"
        Me.FinalAns.Location = New System.Drawing.Point(93, 185)
        Me.FinalAns.Size = New System.Drawing.Size(140, 16)
        Me.FinalAns.Text = " "
        Me.FinalAns.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.NumMonths.Location = New System.Drawing.Point(93, 165)
        Me.NumMonths.Size = New System.Drawing.Size(140, 16)
        Me.NumMonths.Text = " "
        Me.NumMonths.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LastPayment.Location = New System.Drawing.Point(93, 145)
        Me.LastPayment.Size = New System.Drawing.Size(140, 16)
        Me.LastPayment.Text = " "
        Me.LastPayment.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.IntOnly.Location = New System.Drawing.Point(93, 125)
        Me.IntOnly.Size = New System.Drawing.Size(140, 16)
        Me.IntOnly.Text = " "
        Me.IntOnly.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TotDrawR.Location = New System.Drawing.Point(93, 105)
        Me.TotDrawR.Size = New System.Drawing.Size(140, 16)
        Me.TotDrawR.Text = " "
        Me.TotDrawR.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label16.Location = New System.Drawing.Point(7, 185)
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.Text = "Years Paid"
        Me.Label15.Location = New System.Drawing.Point(7, 165)
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.Text = "Months Paid"
        Me.Label14.Location = New System.Drawing.Point(7, 145)
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.Text = "Last Payment"
        Me.Label13.Location = New System.Drawing.Point(7, 125)
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.Text = "Interest Only"
        Me.Label12.Location = New System.Drawing.Point(7, 105)
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.Text = "Total Draw"
        Me.Label11.Location = New System.Drawing.Point(7, 53)
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.Text = "Monthly Draw"
        Me.Label10.Location = New System.Drawing.Point(143, 6)
        Me.Label10.Size = New System.Drawing.Size(90, 16)
        Me.Label10.Text = "Yearly Interest"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label9.Location = New System.Drawing.Point(7, 6)
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.Text = "Starting Amount"
        Me.DrawR.Location = New System.Drawing.Point(7, 72)
        Me.DrawR.MaxLength = 22
        Me.DrawR.Size = New System.Drawing.Size(148, 21)
        Me.DrawR.Text = " "
        Me.YrIntR.Location = New System.Drawing.Point(173, 25)
        Me.YrIntR.MaxLength = 8
        Me.YrIntR.Size = New System.Drawing.Size(60, 21)
        Me.YrIntR.Text = " "
        Me.StartingAmtR.Location = New System.Drawing.Point(7, 25)
        Me.StartingAmtR.MaxLength = 22
        Me.StartingAmtR.Size = New System.Drawing.Size(148, 21)
        Me.StartingAmtR.Text = " "
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Text = "SR Calculator"

    End Sub

End Class
