<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class メイン
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_一括作成 = New System.Windows.Forms.Button()
        Me.Button_保存設定 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_一括作成
        '
        Me.Button_一括作成.Location = New System.Drawing.Point(12, 12)
        Me.Button_一括作成.Name = "Button_一括作成"
        Me.Button_一括作成.Size = New System.Drawing.Size(100, 23)
        Me.Button_一括作成.TabIndex = 0
        Me.Button_一括作成.Text = "一括作成"
        Me.Button_一括作成.UseVisualStyleBackColor = True
        '
        'Button_保存設定
        '
        Me.Button_保存設定.Location = New System.Drawing.Point(118, 12)
        Me.Button_保存設定.Name = "Button_保存設定"
        Me.Button_保存設定.Size = New System.Drawing.Size(100, 23)
        Me.Button_保存設定.TabIndex = 1
        Me.Button_保存設定.Text = "保存設定"
        Me.Button_保存設定.UseVisualStyleBackColor = True
        '
        'メイン
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(230, 47)
        Me.Controls.Add(Me.Button_保存設定)
        Me.Controls.Add(Me.Button_一括作成)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "メイン"
        Me.Text = "PCエンジン音楽"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_一括作成 As System.Windows.Forms.Button
    Friend WithEvents Button_保存設定 As System.Windows.Forms.Button
End Class
