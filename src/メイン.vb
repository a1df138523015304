''' <summary>
''' Opens the 一括作成 and 保存設定 forms as modal dialogs owned by this window, and disposes each one when
''' it closes.
''' </summary>
Public Class メイン

    Private Sub Button_一括作成_Click(sender As Object, e As EventArgs) Handles Button_一括作成.Click
        Using F As New 一括作成
            F.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Button_保存設定_Click(sender As Object, e As EventArgs) Handles Button_保存設定.Click
        Using F As New 保存設定
            F.ShowDialog(Me)
        End Using
    End Sub

End Class
