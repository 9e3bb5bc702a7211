''' <summary>
''' Puts the running assembly's name and version, joined by " Ver.", into Label1 when the form
''' loads.
''' </summary>
Public Class Form2

    ' このフォームがロードされたときの処理
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' プログラム名とバージョンを表示
        Label1.Text = My.Application.Info.AssemblyName & " Ver." & My.Application.Info.Version.ToString
    End Sub

End Class
