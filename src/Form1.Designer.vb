<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Me.btnStting = New System.Windows.Forms.Button()
        Me.btnExe = New System.Windows.Forms.Button()
        Me.tbx = New System.Windows.Forms.TextBox()
        Me.lblTelop = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'btnStting
        '
        Me.btnStting.Location = New System.Drawing.Point(0, 85)
        Me.btnStting.Name = "btnStting"
        Me.btnStting.Size = New System.Drawing.Size(97, 36)
        Me.btnStting.TabIndex = 0
        Me.btnStting.Text = "設定"
        Me.btnStting.UseVisualStyleBackColor = True
        '
        'btnExe
        '
        Me.btnExe.Location = New System.Drawing.Point(0, 43)
        Me.btnExe.Name = "btnExe"
        Me.btnExe.Size = New System.Drawing.Size(97, 36)
        Me.btnExe.TabIndex = 1
        Me.btnExe.Text = "実行"
        Me.btnExe.UseVisualStyleBackColor = True
        '
        'tbx
        '
        Me.tbx.Location = New System.Drawing.Point(329, 49)
        Me.tbx.Name = "tbx"
        Me.tbx.Size = New System.Drawing.Size(117, 19)
        Me.tbx.TabIndex = 2
        '
        'lblTelop
        '
        Me.lblTelop.AutoSize = True
        Me.lblTelop.Location = New System.Drawing.Point(133, 109)
        Me.lblTelop.Name = "lblTelop"
        Me.lblTelop.Size = New System.Drawing.Size(33, 12)
        Me.lblTelop.TabIndex = 3
        Me.lblTelop.Text = "Telop"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 355)
        Me.Controls.Add(Me.lblTelop)
        Me.Controls.Add(Me.tbx)
        Me.Controls.Add(Me.btnExe)
        Me.Controls.Add(Me.btnStting)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStting As Button
    Friend WithEvents btnExe As Button
    Friend WithEvents tbx As TextBox
    Friend WithEvents lblTelop As Label

    Friend WithEvents Timer1 As Timer
End Class
