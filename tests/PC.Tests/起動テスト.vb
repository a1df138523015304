''' <summary>
''' Builds the main form through the protected startup methods that My.Application uses, then clicks
''' each button. It checks that each click opens a dialog of the expected type, owned by the main
''' form and with a 16-pixel-wide icon.
''' </summary>
Public Class 起動テスト
    'My.Application と同じくメイン画面を作って表示し、各ボタンからそれぞれの画面を開いて閉じる
    <Fact>
    Public Sub メイン画面から各画面を開く()
        Dim 基底 As Type = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase)
        Dim 起動 = PCエンジン音楽.My.MyProject.Application
        基底.GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(起動, Nothing)
        Dim F As メイン = 基底.GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(起動)
        F.Show()
        Assert.Equal("PCエンジン音楽", F.Text)

        Dim 開いた画面 As New List(Of Form)
        Dim 確認 As Action(Of Form) = Sub(G)
                                         Assert.Same(F, G.Owner)
                                         Assert.Equal(16, G.Icon.Width)
                                         開いた画面.Add(G)
                                     End Sub
        Assert.Equal({"一括作成"}, 画面を閉じながら(Sub() F.Button_一括作成.PerformClick(), 確認))
        Assert.Equal({"保存設定"}, 画面を閉じながら(Sub() F.Button_保存設定.PerformClick(), 確認))
        Assert.IsType(Of 一括作成)(開いた画面(0))
        Assert.IsType(Of 保存設定)(開いた画面(1))
        Assert.True(F.Visible)
        F.Close()
    End Sub
End Class
