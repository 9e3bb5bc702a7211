''' <summary>
''' Turns text into 16-pixel-high column bitmaps and lists them as "0x" hex words with a ●○ picture
''' of each column. It also offers a 32×16 dot grid that the user paints with the mouse, giving the
''' same kind of output. Button4 renders TextBox1 into _bmp1 and reads its pixels back. The mouse
''' handlers and Button3 draw red or gray cells into _bmp2, which Button5 samples. Both converters
''' write the same line format to TextBox2, and each Paint handler copies its buffer to a
''' PictureBox, so every drawing step ends with Invalidate.
''' </summary>
Public Class Form1

    Const DefX = 32         ' 基本横サイズ
    Const DefY = 16         ' 基本縦サイズ
    Const DefDotX = 10      ' ビットエディタ描画用の横ドットサイズ
    Const DefDotY = 10      ' ビットエディタ描画用の縦ドットサイズ
    ''' <summary>
    ''' This buffer is disposed and replaced on every text conversion; the initial 32×16 image only
    ''' backs the first paint.
    ''' </summary>
    Private _bmp1 As New Bitmap(DefX, DefY)     ' 文字列用の描画バッファ
    ''' <summary>
    ''' Button3 and Button5 address cells by these constants, and Load sizes PictureBox2 to match
    ''' so mouse coordinates equal bitmap pixels.
    ''' </summary>
    Private _bmp2 As New Bitmap(DefX * DefDotX, DefY * DefDotY)   ' ドットマトリクスビットエディタ用の描画バッファ

    ' このフォームがロードされたときの処理
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' タイトル設定
        Me.Text = My.Application.Info.AssemblyName & " Ver." & My.Application.Info.Version.ToString

        ' ドットマトリクスビットエディタ用バッファをクリア
        Call Button3_Click(sender, e)

        ' ビットエディタ用のペインのサイズを調整する
        PictureBox2.Width = _bmp2.Width
        PictureBox2.Height = _bmp2.Height

        ' 初期表示用のフォント設定
        Button1.Text = "フォント変更" & Chr(13) & "(" & TextBox1.Font.Name & ")"
        Button1.Font = New Font(TextBox1.Font.Name, 9, FontStyle.Bold)

    End Sub

    ' ★★★ ↓↓↓ 文字列変換処理 ↓↓↓ ★★★
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' ドットマトリクス用バッファを作成
        _bmp1.Dispose()                                                         ' 前回のバッファを解放
        ' Each character gets a 32-pixel slot. With empty text a single slot keeps the bitmap
        ' valid, since a zero width is rejected by Bitmap.
        If TextBox1.Text <> "" Then
            _bmp1 = New Bitmap(DefX * Len(TextBox1.Text), DefY)
        Else
            _bmp1 = New Bitmap(DefX, DefY)
        End If
        Dim str As String = TextBox1.Text                                                                       ' 描画文字列を変数に代入
        Dim RetFont As New Font(TextBox1.Font.Name, TextBox1.Font.Size, TextBox1.Font.Style)                    ' 描画フォント名を設定
        Dim sf As StringFormat = StringFormat.GenericTypographic                '余白を小さくする
        sf.FormatFlags = StringFormatFlags.NoWrap                               '文字の自動折り返しをしないようにする
        Dim RetG As Graphics = Graphics.FromImage(_bmp1)

        ' ドットマトリクス用バッファへの文字描画
        For i As Integer = 0 To Len(str)
            ' Characters sit 16 pixels apart, half the slot width, which is the pitch the hex scan
            ' reads. On the last pass, i = Len(str), Mid returns an empty string, so nothing is
            ' drawn.
            RetG.DrawString(Mid(str, i + 1, 1), RetFont, Brushes.Black, 16 * i, 0, sf)
        Next
        RetG.Dispose()                                                          ' 描画用のリソースを解放
        RetFont.Dispose()
        sf.Dispose()

        ' ドットマトリクス用バッファをペインに出力
        PictureBox1.Invalidate()

        ' ドットマトリクス16進数変換とその出力
        Dim sb As String = ""
        ' Because / is floating division, 32*Len/2 gives 16 columns per character, so "AB" scans
        ' columns 0–31. Empty text gives an upper bound of -1, so the loop is skipped and TextBox2
        ' is cleared.
        For j As Integer = 0 To DefX * Len(TextBox1.Text) / 2 - 1
            ' A blank line starts every 16 columns, so each character's columns form one block.
            If (j Mod 16) = 0 Then
                sb = sb & Chr(13) & Chr(10)
            End If
            Dim ret_dec As Integer = 0
            Dim tmp_text As String = ""
            ' Rows run bottom to top, so the ●○ picture starts with row 15. Row k sets bit k,
            ' which makes the top row the least significant bit.
            For k As Integer = (DefY - 1) To 0 Step -1
                ' 判定用の色は描画時と同じ色であること白黒が反転していたら<>の順を変える
                If _bmp1.GetPixel(j, k) = Color.FromArgb(255, 0, 0, 0) Then
                    tmp_text = tmp_text & "●"
                    ret_dec = ret_dec + 2 ^ k
                Else
                    tmp_text = tmp_text & "○"
                    ret_dec = ret_dec + 0
                End If
            Next
            ' This pads the hex to four digits. For Hex = "A3", "0000A3" is cut from position 3,
            ' giving "00A3". The value is at most 16 bits, so four digits always suffice.
            sb = sb & "0x" & Mid("0000" & Hex(ret_dec), 4 + Len(Hex(ret_dec)) - 4 + 1, 4) & ",	//" & tmp_text & Chr(13) & Chr(10)
        Next
        TextBox2.Text = sb
    End Sub
    ' ★★★ ↑↑↑ 文字列変換処理 ↑↑↑ ★★★

    ' ★★★ ↓↓↓ 自作ドット変換処理 ↓↓↓ ★★★
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim sb As String = ""
        ' The grid is always scanned whole, giving 32 columns in two blocks of 16, whatever
        ' TextBox1 holds.
        For j As Integer = 0 To DefX - 1
            If (j Mod 16) = 0 Then
                sb = sb & Chr(13) & Chr(10)
            End If
            Dim ret_dec As Integer = 0
            Dim tmp_text As String = ""
            For k As Integer = (DefY - 1) To 0 Step -1
                ' 判定用の色は描画時と同じ色であること白黒が反転していたら<>の順を変える
                If _bmp2.GetPixel(DefDotX * j + DefDotX / 2, DefDotY * k + DefDotY / 2) = Color.FromArgb(255, 255, 0, 0) Then
                    tmp_text = tmp_text & "●"
                    ret_dec = ret_dec + 2 ^ k
                Else
                    tmp_text = tmp_text & "○"
                    ret_dec = ret_dec + 0
                End If
            Next
            sb = sb & "0x" & Mid("0000" & Hex(ret_dec), 4 + Len(Hex(ret_dec)) - 4 + 1, 4) & ",	//" & tmp_text & Chr(13) & Chr(10)
        Next
        TextBox2.Text = sb
    End Sub
    ' ★★★ ↑↑↑ 自作ドット変換処理 ↑↑↑ ★★★
    ' ★★★ ↓↓↓ フォーム描画処理 ↓↓↓ ★★★
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If _bmp1 IsNot Nothing Then
            e.Graphics.DrawImage(_bmp1, 0, 0, _bmp1.Width, _bmp1.Height)
        End If
    End Sub
    Private Sub PictureBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        If _bmp2 IsNot Nothing Then
            e.Graphics.DrawImage(_bmp2, 0, 0, _bmp2.Width, _bmp2.Height)
        End If
    End Sub
    ' ★★★ ↑↑↑ フォーム描画処理 ↑↑↑ ★★★

    ' ★★★ ↓↓↓ フォームクリックイベント処理 ↓↓↓ ★★★
    Private Sub PictureBox2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        ' Reusing the drag handler lets a single click paint a cell without any mouse movement.
        Call PictureBox2_MouseMove(sender, e)
    End Sub
    ' ★★★ ↑↑↑ フォームクリックイベント処理 ↑↑↑ ★★★

    ' ★★★ ↓↓↓ フォームドラッグにてグラフィック描画 ↓↓↓ ★★★
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        Dim bufG As Graphics = Graphics.FromImage(_bmp2)                                            ' _bmp2用のグラフィック設定
        If e.Button = Windows.Forms.MouseButtons.Left Then                                          ' マウス左ボタンクリック時には
            ' Snaps the cursor to its cell. For e.X=37, Int(3.7) is 3, so the dot starts at x=31,
            ' one pixel inside the cell border.
            bufG.FillEllipse(Brushes.Red,                                                           ' 赤色の円を描画
                             DefDotX * CInt(Int(e.X / DefDotX)) + 1,                                '    大きさを
                             DefDotY * CInt(Int(e.Y / DefDotY)) + 1, DefDotX - 2, DefDotY - 2)      '    設定する
        End If
        ' The right button repaints the cell gray, which Button5 reads as a clear bit. A cell
        ' keeps its last colour, because every dot covers the same rectangle.
        If e.Button = Windows.Forms.MouseButtons.Right Then                                         ' マウス右ボタンクリック時には
            bufG.FillEllipse(Brushes.Gray,                                                          ' 灰色の円を描画
                             DefDotX * CInt(Int(e.X / DefDotX)) + 1,                                '    大きさを
                             DefDotY * CInt(Int(e.Y / DefDotY)) + 1, DefDotX - 2, DefDotY - 2)      '    設定する
        End If
        bufG.Dispose()                                                                              ' _bmp2用のグラフィックを解放
        ' This runs on every move, even with no button held, so the box repaints whenever the
        ' pointer moves over it.
        PictureBox2.Invalidate()                                                                    ' 再描画
    End Sub
    ' ★★★ ↑↑↑ フォームドラッグにてグラフィック描画 ↑↑↑ ★★★

    ' ★★★ ↓↓↓ ビットエディタ用バッファをクリア ↓↓↓ ★★★
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim bufG As Graphics = Graphics.FromImage(_bmp2)            ' _bmp2用のグラフィック設定
        ' Every one of the 32×16 cells gets the same 8×8 gray dot that the right button draws, so
        ' each red dot is fully covered and reads as clear.
        For i As Integer = 0 To DefX - 1
            For j As Integer = (DefY - 1) To 0 Step -1
                bufG.FillEllipse(Brushes.Gray,                      ' 灰色の円を描画
                                 DefDotX * i + 1,                   '    大きさを
                                 DefDotY * j + 1, DefDotX - 2, DefDotY - 2) '    設定する
            Next
        Next
        bufG.Dispose()                                              ' _bmp2用のグラフィックを解放
        PictureBox2.Invalidate()                                    ' 再描画
    End Sub
    ' ★★★ ↑↑↑ ビットエディタ用バッファをクリア ↑↑↑ ★★★

    ' ★★★ ↓↓↓ バージョン情報 ↓↓↓ ★★★
    Private Sub ToolStripMenuItemVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemVersion.Click
        ' The dialog is modal, so the main form is blocked until Form2 closes.
        Form2.ShowDialog()
    End Sub
    ' ★★★ ↑↑↑ バージョン情報 ↑↑↑ ★★★

    ' ★★★ ↓↓↓ 終了処理 ↓↓↓ ★★★
    Private Sub ToolStripMenuItemEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEnd.Click
        Call Me.Close()
    End Sub
    ' ★★★ ↑↑↑ 終了処理 ↑↑↑ ★★★

    ' ★★★ ↓↓↓ フォント変更処理 ↓↓↓ ★★★
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' フォント変更
        FontDialog1.MinSize = 11        ' フォントサイズの最小値を指定
        ' Sizes are limited to 11–16 points. Conversion draws with TextBox1's font, and anything
        ' taller than 16 pixels is cut off by the bitmap height.
        FontDialog1.MaxSize = 16        ' フォントサイズの最大値を指定
        ' Cancelling leaves both fonts unchanged. On OK the button ends up with the chosen family
        ' at 8 pt bold, because the later assignment replaces the dialog font.
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' テキストボックス1のフォント名を変更
            TextBox1.Font = FontDialog1.Font
            ' ボタン1のフォント名を変更
            Button1.Font = FontDialog1.Font
            ' 入力エリアのフォント名表示
            Button1.Text = "フォント変更" & Chr(13) & "(" & TextBox1.Font.Name & ")"
            ' ボタン1のの表示サイズを変更
            Button1.Font = New Font(TextBox1.Font.Name, 8, FontStyle.Bold)
        End If

    End Sub
    ' ★★★ ↑↑↑ フォント変更処理 ↑↑↑ ★★★
End Class
