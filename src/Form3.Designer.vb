<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Me.pbxImgFileOrg = New System.Windows.Forms.PictureBox()
        Me.lblTelop = New System.Windows.Forms.Label()
        CType(Me.pbxImgFileOrg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxImgFileOrg
        '
        Me.pbxImgFileOrg.Location = New System.Drawing.Point(43, 26)
        Me.pbxImgFileOrg.Name = "pbxImgFileOrg"
        Me.pbxImgFileOrg.Size = New System.Drawing.Size(120, 61)
        Me.pbxImgFileOrg.TabIndex = 27
        Me.pbxImgFileOrg.TabStop = False
        '
        'lblTelop
        '
        Me.lblTelop.AutoSize = True
        Me.lblTelop.BackColor = System.Drawing.Color.White
        Me.lblTelop.Location = New System.Drawing.Point(41, 117)
        Me.lblTelop.Name = "lblTelop"
        Me.lblTelop.Size = New System.Drawing.Size(33, 12)
        Me.lblTelop.TabIndex = 28
        Me.lblTelop.Text = "Telop"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.lblTelop)
        Me.Controls.Add(Me.pbxImgFileOrg)
        Me.Name = "Form3"
        Me.Text = "Form3"
        CType(Me.pbxImgFileOrg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pbxImgFileOrg As PictureBox
    Friend WithEvents lblTelop As Label
End Class
