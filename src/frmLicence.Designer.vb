<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicence
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtLicence = New System.Windows.Forms.TextBox()
        Me.btnAccept = New System.Windows.Forms.Button()
        Me.btnDecline = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtLicence
        '
        Me.txtLicence.Location = New System.Drawing.Point(12, 12)
        Me.txtLicence.Multiline = True
        Me.txtLicence.Name = "txtLicence"
        Me.txtLicence.ReadOnly = True
        Me.txtLicence.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLicence.Size = New System.Drawing.Size(410, 150)
        Me.txtLicence.TabIndex = 0
        Me.txtLicence.TabStop = False
        Me.txtLicence.Text = "本プログラムはキャプチャボードから画像を取り込むためのサンプルです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "本プログラムは現状のまま提供され、その使用により生じたいかなる損害についても作成者は責任を負いません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "上記に同意される場合のみ「同意する」を押してください。"
        '
        'btnAccept
        '
        Me.btnAccept.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnAccept.Location = New System.Drawing.Point(226, 172)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(95, 28)
        Me.btnAccept.TabIndex = 1
        Me.btnAccept.Text = "同意する"
        Me.btnAccept.UseVisualStyleBackColor = True
        '
        'btnDecline
        '
        Me.btnDecline.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnDecline.Location = New System.Drawing.Point(327, 172)
        Me.btnDecline.Name = "btnDecline"
        Me.btnDecline.Size = New System.Drawing.Size(95, 28)
        Me.btnDecline.TabIndex = 2
        Me.btnDecline.Text = "同意しない"
        Me.btnDecline.UseVisualStyleBackColor = True
        '
        'frmLicence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnDecline
        Me.ClientSize = New System.Drawing.Size(434, 212)
        Me.Controls.Add(Me.btnDecline)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.txtLicence)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicence"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "使用許諾"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLicence As System.Windows.Forms.TextBox
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents btnDecline As System.Windows.Forms.Button
End Class
