<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Form1 をプログラムと同じように作って表示し、そのコントロールを操作するテスト
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets a fresh Form1,
    ''' and Dispose closes it afterwards.
    ''' </summary>
    Private ReadOnly _form As New Form1

    Public Sub New()
        _form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
    End Sub

    ' TextBox2 の 16 進数の行
    Private Function HexLines() As String()
        ' Keeping only lines that start with "0x" drops the blank lines between character groups.
        ' For "AB" this leaves 32 lines, 16 per character.
        Return _form.TextBox2.Text.Split({vbCrLf}, StringSplitOptions.None).Where(Function(l) l.StartsWith("0x")).ToArray()
    End Function

    ' ビットエディタのセル (col, row) の中央へのマウス操作 (OnMouseDown / OnMouseMove)
    Private Sub Mouse(name As String, button As MouseButtons, col As Integer, row As Integer)
        ' OnMouseDown and OnMouseMove are protected members of Control, so reflection calls them
        ' on PictureBox2. Cells are taken as 10 pixels square, so cell (3, 5) is hit at point (35,
        ' 55), its centre.
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(_form.PictureBox2, {New MouseEventArgs(button, 1, col * 10 + 5, row * 10 + 5, 0)})
    End Sub

    ' 次に開くモーダルダイアログを、見た後に text のボタンで閉じる
    Private Sub PressOnDialog(text As String, Optional seen As Action(Of Form) = Nothing)
        ' PerformClick does not return until the modal dialog closes. The timer must therefore be
        ' started before the click, and its Tick runs inside the dialog's message loop.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                ' ToArray takes a snapshot, because clicking the button closes a form and changes
                ' OpenForms.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    Dim b = f.Controls.OfType(Of Button).FirstOrDefault(Function(c) c.Text = text)
                    ' The main form is skipped, because it may also have a button with the same
                    ' text.
                    If f IsNot _form AndAlso f.Visible AndAlso b IsNot Nothing Then
                        ' The timer is stopped before the click, so a later tick cannot press a
                        ' button on another dialog.
                        t.Stop()
                        ' The callback sees the dialog while it is still open, before the button
                        ' closes it.
                        seen?.Invoke(f)
                        b.PerformClick()
                        Return
                    End If
                Next
            End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub StartShowsTitleFontAndEmptyEditor()
        ' The title uses the same "name Ver.version" format as Form2's label.
        Assert.Equal("dotmatrix Ver." & GetType(Form1).Assembly.GetName().Version.ToString(), _form.Text)
        Assert.Contains("(" & _form.TextBox1.Font.Name & ")", _form.Button1.Text)
        _form.Button5.PerformClick()
        ' Substring(0, 7) compares only the hex part and ignores the dot picture.
        Assert.Equal(Enumerable.Repeat("0x0000,", 32), HexLines().Select(Function(l) l.Substring(0, 7)))
    End Sub

    <Fact>
    Public Sub TextBecomesOneGroupOf16ColumnsPerCharacter()
        _form.TextBox1.Text = "AB"
        _form.Button4.PerformClick()
        Dim lines = HexLines()
        Assert.Equal(32, lines.Length)
        Assert.StartsWith(vbCrLf & "0x", _form.TextBox2.Text)
        ' A blank line separates the 16 columns of the first character from those of the second.
        Assert.Contains(lines(15) & vbCrLf & vbCrLf & lines(16), _form.TextBox2.Text)
        For Each l In lines
            ' ●○ は最上位ビットから: 16 進数と同じ値であること
            Dim m = Regex.Match(l, "^0x([0-9A-F]{4}),\t//([●○]{16})$")
            Assert.True(m.Success, l)
            ' Both values are read with the leftmost dot as the highest bit. For example, ten ○,
            ' one ●, then five ○ is binary 100000, which is 32, or 0x0020.
            Assert.Equal(Convert.ToInt32(m.Groups(1).Value, 16), Convert.ToInt32(m.Groups(2).Value.Replace("●", "1").Replace("○", "0"), 2))
        Next
        Assert.Contains(lines.Take(16), Function(l) Not l.StartsWith("0x0000"))
        Assert.Contains(lines.Skip(16), Function(l) Not l.StartsWith("0x0000"))

        _form.TextBox1.Text = ""
        _form.Button4.PerformClick()
        Assert.Equal("", _form.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub DotsDrawnWithTheMouseBecomeColumnBits()
        Mouse("OnMouseDown", MouseButtons.Left, 3, 5)
        ' The drag with the left button held sets cell (20, 15). Row 15 is the top bit, so that
        ' column becomes 0x8000.
        Mouse("OnMouseMove", MouseButtons.Left, 20, 15)
        ' With no button held, the move sets nothing, so only 2 of the 32 columns are non-zero.
        Mouse("OnMouseMove", MouseButtons.None, 21, 0)
        _form.Button5.PerformClick()
        Dim lines = HexLines()
        Assert.Equal("0x0020,	//○○○○○○○○○○●○○○○○", lines(3))
        Assert.StartsWith("0x8000,", lines(20))
        Assert.Equal(30, lines.Where(Function(l) l.StartsWith("0x0000,")).Count())

        ' The right button clears the dot that the left button set.
        Mouse("OnMouseDown", MouseButtons.Right, 3, 5)
        _form.Button5.PerformClick()
        Assert.StartsWith("0x0000,", HexLines()(3))
    End Sub

    <Fact>
    Public Sub ClearTurnsEveryDotOff()
        ' These are opposite corners of the 32-column by 16-row grid.
        Mouse("OnMouseDown", MouseButtons.Left, 0, 0)
        Mouse("OnMouseDown", MouseButtons.Left, 31, 15)
        _form.Button3.PerformClick()
        _form.Button5.PerformClick()
        Assert.Equal(Enumerable.Repeat("0x0000,", 32), HexLines().Select(Function(l) l.Substring(0, 7)))
    End Sub

    <Fact>
    Public Sub FontDialogOkChangesTheFontAndCancelKeepsIt()
        Dim before = _form.TextBox1.Font
        _form.FontDialog1.Font = New Font(FontFamily.GenericMonospace, 12)
        PressOnDialog("Cancel")
        _form.Button1.PerformClick()
        ' Assert.Same shows that Cancel leaves the very same Font object in place.
        Assert.Same(before, _form.TextBox1.Font)
        Assert.Contains("(" & before.Name & ")", _form.Button1.Text)

        PressOnDialog("OK")
        _form.Button1.PerformClick()
        Assert.Equal(FontFamily.GenericMonospace.Name, _form.TextBox1.Font.Name)
        Assert.Equal(12, _form.TextBox1.Font.Size)
        Assert.Equal("フォント変更" & vbCr & "(" & FontFamily.GenericMonospace.Name & ")", _form.Button1.Text)
    End Sub

    <Fact>
    Public Sub VersionMenuShowsForm2Modally()
        Dim shown As String = Nothing
        ' Modal is true only for a form opened with ShowDialog.
        PressOnDialog("OK", Sub(f) shown = If(TypeOf f Is Form2 AndAlso f.Modal, DirectCast(f, Form2).Label1.Text, Nothing))
        _form.ToolStripMenuItemVersion.PerformClick()
        Assert.Equal("dotmatrix Ver." & GetType(Form1).Assembly.GetName().Version.ToString(), shown)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is Form2 AndAlso f.Visible)
    End Sub

    <Fact>
    Public Sub QuitClosesTheForm()
        _form.ToolStripMenuItemEnd.PerformClick()
        ' The End menu item closes the form, which disposes it.
        Assert.True(_form.IsDisposed)
    End Sub
End Class
