Imports System.Reflection

''' <summary>
''' Drives the real Form1 as the program shows it, each test from a fresh working folder with a
''' "windows" subfolder, so every test begins inside a fresh trial.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private Const TrialFile As String = "windows\win_melnedex.txt"
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly StartFolder As String = Directory.GetCurrentDirectory()
    Private ReadOnly Seen As New List(Of String)
    Private ReadOnly Form As Form1

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "windows"))
        Directory.SetCurrentDirectory(Folder)
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Form = New Form1()
    End Sub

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
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If dialog Is Form OrElse Not dialog.Visible Then Continue For
                        Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        Seen.Add(If(text IsNot Nothing, CStr(text.GetValue(dialog)),
                                    String.Join(" ", dialog.Controls.Cast(Of Control).Select(Function(c) c.Text))))
                        For Each box In dialog.Controls.OfType(Of TextBox)()
                            box.Text = reply
                        Next
                        dialog.DialogResult = DialogResult.OK
                    Next
                End Sub
            timer.Start()
            action()
        End Using
    End Sub

    Private Sub Show()
        Answering(Sub() Form.Show())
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
End Class
