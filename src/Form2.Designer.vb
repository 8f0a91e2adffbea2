<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form2 はフォームをオーバーライドして、コンポーネントのクリーンアップを実行します.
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

    'Windows フォーム デザイナーで必要です.
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です.
    'Windows フォーム デザイナーを使用して変更できます.  
    'コード エディターを使って変更しないでください.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudPosOrgY1 = New System.Windows.Forms.NumericUpDown()
        Me.nudPosOrgX1 = New System.Windows.Forms.NumericUpDown()
        Me.lblImgSize1 = New System.Windows.Forms.Label()
        Me.pbxImgFile0 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.tbxString1 = New System.Windows.Forms.TextBox()
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.lbxFont = New System.Windows.Forms.ListBox()
        Me.lbxStyle = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudPosTelopX = New System.Windows.Forms.NumericUpDown()
        Me.nudShiftStep = New System.Windows.Forms.NumericUpDown()
        Me.nudPosTelopY = New System.Windows.Forms.NumericUpDown()
        Me.rbtnLoopNum = New System.Windows.Forms.RadioButton()
        Me.rbtnLoopTime = New System.Windows.Forms.RadioButton()
        Me.rbtnNonStop = New System.Windows.Forms.RadioButton()
        Me.nudLoopNum = New System.Windows.Forms.NumericUpDown()
        Me.nudTimeSec = New System.Windows.Forms.NumericUpDown()
        Me.btnExe = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblFontColor = New System.Windows.Forms.Label()
        Me.lbxFontColor = New System.Windows.Forms.ListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblImgFile1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbtnMoveR2L = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveStop = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbtnMoveRandom = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveL2R = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveD2U = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveU2D = New System.Windows.Forms.RadioButton()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudPosImgX1 = New System.Windows.Forms.NumericUpDown()
        Me.nudPosImgY1 = New System.Windows.Forms.NumericUpDown()
        Me.lblImgFileSub = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pbxImgFile1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblImgSizeSub = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rbtnMoveRandom_SubImg = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveL2R_SubImg = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveD2U_SubImg = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveU2D_SubImg = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveStop_SubImg = New System.Windows.Forms.RadioButton()
        Me.rbtnMoveR2L_SubImg = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.rbtnSubImg_Back = New System.Windows.Forms.RadioButton()
        Me.rbtnSubImg_Front = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudHosei0_Delta = New System.Windows.Forms.NumericUpDown()
        Me.lblHosei0 = New System.Windows.Forms.Label()
        Me.nudHosei0_th = New System.Windows.Forms.NumericUpDown()
        Me.nudHosei1_Delta = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudHosei1_Th = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudPosOrgY1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPosOrgX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxImgFile0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPosTelopX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPosTelopY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTimeSec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudPosImgX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPosImgY1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxImgFile1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudHosei0_Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHosei0_th, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHosei1_Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHosei1_Th, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(289, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 12)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "[Y]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(208, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 12)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "[X]"
        '
        'nudPosOrgY1
        '
        Me.nudPosOrgY1.Location = New System.Drawing.Point(273, 27)
        Me.nudPosOrgY1.Maximum = New Decimal(New Integer() {4320, 0, 0, 0})
        Me.nudPosOrgY1.Name = "nudPosOrgY1"
        Me.nudPosOrgY1.Size = New System.Drawing.Size(69, 19)
        Me.nudPosOrgY1.TabIndex = 23
        Me.nudPosOrgY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudPosOrgX1
        '
        Me.nudPosOrgX1.Location = New System.Drawing.Point(189, 27)
        Me.nudPosOrgX1.Maximum = New Decimal(New Integer() {7680, 0, 0, 0})
        Me.nudPosOrgX1.Name = "nudPosOrgX1"
        Me.nudPosOrgX1.Size = New System.Drawing.Size(69, 19)
        Me.nudPosOrgX1.TabIndex = 22
        Me.nudPosOrgX1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImgSize1
        '
        Me.lblImgSize1.AutoSize = True
        Me.lblImgSize1.Location = New System.Drawing.Point(109, 68)
        Me.lblImgSize1.Name = "lblImgSize1"
        Me.lblImgSize1.Size = New System.Drawing.Size(28, 12)
        Me.lblImgSize1.TabIndex = 20
        Me.lblImgSize1.Text = "Size:"
        '
        'pbxImgFile0
        '
        Me.pbxImgFile0.Location = New System.Drawing.Point(7, 12)
        Me.pbxImgFile0.Name = "pbxImgFile0"
        Me.pbxImgFile0.Size = New System.Drawing.Size(81, 75)
        Me.pbxImgFile0.TabIndex = 18
        Me.pbxImgFile0.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'tbxString1
        '
        Me.tbxString1.Location = New System.Drawing.Point(6, 30)
        Me.tbxString1.Name = "tbxString1"
        Me.tbxString1.Size = New System.Drawing.Size(353, 19)
        Me.tbxString1.TabIndex = 27
        '
        'nudFontSize
        '
        Me.nudFontSize.Location = New System.Drawing.Point(217, 73)
        Me.nudFontSize.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Size = New System.Drawing.Size(41, 19)
        Me.nudFontSize.TabIndex = 28
        Me.nudFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFontSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lbxFont
        '
        Me.lbxFont.FormattingEnabled = True
        Me.lbxFont.ItemHeight = 12
        Me.lbxFont.Location = New System.Drawing.Point(6, 76)
        Me.lbxFont.Name = "lbxFont"
        Me.lbxFont.Size = New System.Drawing.Size(205, 16)
        Me.lbxFont.TabIndex = 29
        '
        'lbxStyle
        '
        Me.lbxStyle.FormattingEnabled = True
        Me.lbxStyle.ItemHeight = 12
        Me.lbxStyle.Location = New System.Drawing.Point(271, 76)
        Me.lbxStyle.Name = "lbxStyle"
        Me.lbxStyle.Size = New System.Drawing.Size(79, 16)
        Me.lbxStyle.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 12)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "[Y]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 12)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "[X]"
        '
        'nudPosTelopX
        '
        Me.nudPosTelopX.Location = New System.Drawing.Point(19, 35)
        Me.nudPosTelopX.Maximum = New Decimal(New Integer() {7680, 0, 0, 0})
        Me.nudPosTelopX.Name = "nudPosTelopX"
        Me.nudPosTelopX.Size = New System.Drawing.Size(69, 19)
        Me.nudPosTelopX.TabIndex = 32
        Me.nudPosTelopX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudShiftStep
        '
        Me.nudShiftStep.Location = New System.Drawing.Point(302, 20)
        Me.nudShiftStep.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudShiftStep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudShiftStep.Name = "nudShiftStep"
        Me.nudShiftStep.Size = New System.Drawing.Size(41, 19)
        Me.nudShiftStep.TabIndex = 36
        Me.nudShiftStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudShiftStep.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPosTelopY
        '
        Me.nudPosTelopY.Location = New System.Drawing.Point(101, 35)
        Me.nudPosTelopY.Maximum = New Decimal(New Integer() {7680, 0, 0, 0})
        Me.nudPosTelopY.Name = "nudPosTelopY"
        Me.nudPosTelopY.Size = New System.Drawing.Size(69, 19)
        Me.nudPosTelopY.TabIndex = 37
        Me.nudPosTelopY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbtnLoopNum
        '
        Me.rbtnLoopNum.AutoSize = True
        Me.rbtnLoopNum.Location = New System.Drawing.Point(6, 18)
        Me.rbtnLoopNum.Name = "rbtnLoopNum"
        Me.rbtnLoopNum.Size = New System.Drawing.Size(71, 16)
        Me.rbtnLoopNum.TabIndex = 39
        Me.rbtnLoopNum.TabStop = True
        Me.rbtnLoopNum.Text = "回数指定"
        Me.rbtnLoopNum.UseVisualStyleBackColor = True
        '
        'rbtnLoopTime
        '
        Me.rbtnLoopTime.AutoSize = True
        Me.rbtnLoopTime.Location = New System.Drawing.Point(6, 40)
        Me.rbtnLoopTime.Name = "rbtnLoopTime"
        Me.rbtnLoopTime.Size = New System.Drawing.Size(91, 16)
        Me.rbtnLoopTime.TabIndex = 40
        Me.rbtnLoopTime.TabStop = True
        Me.rbtnLoopTime.Text = "時間指定(秒)"
        Me.rbtnLoopTime.UseVisualStyleBackColor = True
        '
        'rbtnNonStop
        '
        Me.rbtnNonStop.AutoSize = True
        Me.rbtnNonStop.Location = New System.Drawing.Point(7, 62)
        Me.rbtnNonStop.Name = "rbtnNonStop"
        Me.rbtnNonStop.Size = New System.Drawing.Size(59, 16)
        Me.rbtnNonStop.TabIndex = 41
        Me.rbtnNonStop.TabStop = True
        Me.rbtnNonStop.Text = "無制限"
        Me.rbtnNonStop.UseVisualStyleBackColor = True
        '
        'nudLoopNum
        '
        Me.nudLoopNum.Location = New System.Drawing.Point(122, 11)
        Me.nudLoopNum.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopNum.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopNum.Name = "nudLoopNum"
        Me.nudLoopNum.Size = New System.Drawing.Size(58, 19)
        Me.nudLoopNum.TabIndex = 42
        Me.nudLoopNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLoopNum.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudTimeSec
        '
        Me.nudTimeSec.Location = New System.Drawing.Point(122, 36)
        Me.nudTimeSec.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudTimeSec.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudTimeSec.Name = "nudTimeSec"
        Me.nudTimeSec.Size = New System.Drawing.Size(58, 19)
        Me.nudTimeSec.TabIndex = 43
        Me.nudTimeSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTimeSec.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'btnExe
        '
        Me.btnExe.Location = New System.Drawing.Point(645, 33)
        Me.btnExe.Name = "btnExe"
        Me.btnExe.Size = New System.Drawing.Size(97, 36)
        Me.btnExe.TabIndex = 44
        Me.btnExe.Text = "実行"
        Me.btnExe.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtnLoopNum)
        Me.GroupBox1.Controls.Add(Me.rbtnLoopTime)
        Me.GroupBox1.Controls.Add(Me.nudTimeSec)
        Me.GroupBox1.Controls.Add(Me.rbtnNonStop)
        Me.GroupBox1.Controls.Add(Me.nudLoopNum)
        Me.GroupBox1.Location = New System.Drawing.Point(399, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 87)
        Me.GroupBox1.TabIndex = 45
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ループ条件"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.lblFontColor)
        Me.GroupBox2.Controls.Add(Me.lbxFontColor)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.lbxFont)
        Me.GroupBox2.Controls.Add(Me.nudFontSize)
        Me.GroupBox2.Controls.Add(Me.lbxStyle)
        Me.GroupBox2.Controls.Add(Me.tbxString1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 79)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 139)
        Me.GroupBox2.TabIndex = 46
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "テロップ（テキスト）"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(199, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 12)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "[色]"
        '
        'lblFontColor
        '
        Me.lblFontColor.Location = New System.Drawing.Point(230, 98)
        Me.lblFontColor.Name = "lblFontColor"
        Me.lblFontColor.Size = New System.Drawing.Size(28, 12)
        Me.lblFontColor.TabIndex = 53
        Me.lblFontColor.Text = "***"
        '
        'lbxFontColor
        '
        Me.lbxFontColor.FormattingEnabled = True
        Me.lbxFontColor.ItemHeight = 12
        Me.lbxFontColor.Location = New System.Drawing.Point(201, 113)
        Me.lbxFontColor.Name = "lbxFontColor"
        Me.lbxFontColor.Size = New System.Drawing.Size(149, 16)
        Me.lbxFontColor.TabIndex = 52
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(268, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 12)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "[スタイル]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(216, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 12)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "[サイズ]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 12)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "[フォント]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 12)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "[テキスト]"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(215, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 12)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "[テロップの速度]"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.nudPosOrgX1)
        Me.GroupBox3.Controls.Add(Me.nudPosOrgY1)
        Me.GroupBox3.Controls.Add(Me.lblImgFile1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.pbxImgFile0)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.lblImgSize1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(368, 93)
        Me.GroupBox3.TabIndex = 47
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "メインイメージ"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(109, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 12)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "座標:"
        '
        'lblImgFile1
        '
        Me.lblImgFile1.AutoSize = True
        Me.lblImgFile1.Location = New System.Drawing.Point(109, 49)
        Me.lblImgFile1.Name = "lblImgFile1"
        Me.lblImgFile1.Size = New System.Drawing.Size(53, 12)
        Me.lblImgFile1.TabIndex = 21
        Me.lblImgFile1.Text = "ファイル名:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nudPosTelopY)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.nudPosTelopX)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(368, 60)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "テロップの位置指定"
        '
        'rbtnMoveR2L
        '
        Me.rbtnMoveR2L.AutoSize = True
        Me.rbtnMoveR2L.Location = New System.Drawing.Point(6, 40)
        Me.rbtnMoveR2L.Name = "rbtnMoveR2L"
        Me.rbtnMoveR2L.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveR2L.TabIndex = 44
        Me.rbtnMoveR2L.TabStop = True
        Me.rbtnMoveR2L.Text = "移動：右➡左"
        Me.rbtnMoveR2L.UseVisualStyleBackColor = True
        '
        'rbtnMoveStop
        '
        Me.rbtnMoveStop.AutoSize = True
        Me.rbtnMoveStop.Location = New System.Drawing.Point(6, 18)
        Me.rbtnMoveStop.Name = "rbtnMoveStop"
        Me.rbtnMoveStop.Size = New System.Drawing.Size(74, 16)
        Me.rbtnMoveStop.TabIndex = 56
        Me.rbtnMoveStop.TabStop = True
        Me.rbtnMoveStop.Text = "移動：無し"
        Me.rbtnMoveStop.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbtnMoveRandom)
        Me.GroupBox5.Controls.Add(Me.rbtnMoveL2R)
        Me.GroupBox5.Controls.Add(Me.rbtnMoveD2U)
        Me.GroupBox5.Controls.Add(Me.rbtnMoveU2D)
        Me.GroupBox5.Controls.Add(Me.rbtnMoveStop)
        Me.GroupBox5.Controls.Add(Me.rbtnMoveR2L)
        Me.GroupBox5.Controls.Add(Me.nudShiftStep)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 220)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(368, 89)
        Me.GroupBox5.TabIndex = 49
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "テロップ（移動）"
        '
        'rbtnMoveRandom
        '
        Me.rbtnMoveRandom.AutoSize = True
        Me.rbtnMoveRandom.Location = New System.Drawing.Point(101, 18)
        Me.rbtnMoveRandom.Name = "rbtnMoveRandom"
        Me.rbtnMoveRandom.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveRandom.TabIndex = 61
        Me.rbtnMoveRandom.TabStop = True
        Me.rbtnMoveRandom.Text = "移動：ランダム"
        Me.rbtnMoveRandom.UseVisualStyleBackColor = True
        '
        'rbtnMoveL2R
        '
        Me.rbtnMoveL2R.AutoSize = True
        Me.rbtnMoveL2R.Location = New System.Drawing.Point(101, 40)
        Me.rbtnMoveL2R.Name = "rbtnMoveL2R"
        Me.rbtnMoveL2R.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveL2R.TabIndex = 59
        Me.rbtnMoveL2R.TabStop = True
        Me.rbtnMoveL2R.Text = "移動：左➡右"
        Me.rbtnMoveL2R.UseVisualStyleBackColor = True
        '
        'rbtnMoveD2U
        '
        Me.rbtnMoveD2U.AutoSize = True
        Me.rbtnMoveD2U.Location = New System.Drawing.Point(101, 62)
        Me.rbtnMoveD2U.Name = "rbtnMoveD2U"
        Me.rbtnMoveD2U.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveD2U.TabIndex = 58
        Me.rbtnMoveD2U.TabStop = True
        Me.rbtnMoveD2U.Text = "移動：下➡上"
        Me.rbtnMoveD2U.UseVisualStyleBackColor = True
        '
        'rbtnMoveU2D
        '
        Me.rbtnMoveU2D.AutoSize = True
        Me.rbtnMoveU2D.Location = New System.Drawing.Point(6, 62)
        Me.rbtnMoveU2D.Name = "rbtnMoveU2D"
        Me.rbtnMoveU2D.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveU2D.TabIndex = 57
        Me.rbtnMoveU2D.TabStop = True
        Me.rbtnMoveU2D.Text = "移動：上➡下"
        Me.rbtnMoveU2D.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(645, 76)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(97, 36)
        Me.btnEnd.TabIndex = 50
        Me.btnEnd.Text = "終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripLabel3, Me.ToolStripLabel4, Me.ToolStripLabel5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 61
        Me.ToolStrip1.Text = "保存"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(108, 22)
        Me.ToolStripLabel1.Text = "メインイメージファイル  "
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(44, 22)
        Me.ToolStripLabel2.Text = "[ヘルプ]"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripLabel3.Text = "  サブイメージファイル  "
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(63, 22)
        Me.ToolStripLabel4.Text = "[設定保存]"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(82, 22)
        Me.ToolStripLabel5.Text = "[設定読み出し]"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.nudPosImgX1)
        Me.GroupBox6.Controls.Add(Me.nudPosImgY1)
        Me.GroupBox6.Controls.Add(Me.lblImgFileSub)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.pbxImgFile1)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.lblImgSizeSub)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(368, 94)
        Me.GroupBox6.TabIndex = 63
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "サブイメージ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(109, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 12)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "座標:"
        '
        'nudPosImgX1
        '
        Me.nudPosImgX1.Location = New System.Drawing.Point(189, 27)
        Me.nudPosImgX1.Maximum = New Decimal(New Integer() {7680, 0, 0, 0})
        Me.nudPosImgX1.Name = "nudPosImgX1"
        Me.nudPosImgX1.Size = New System.Drawing.Size(69, 19)
        Me.nudPosImgX1.TabIndex = 22
        Me.nudPosImgX1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudPosImgY1
        '
        Me.nudPosImgY1.Location = New System.Drawing.Point(273, 27)
        Me.nudPosImgY1.Maximum = New Decimal(New Integer() {4320, 0, 0, 0})
        Me.nudPosImgY1.Name = "nudPosImgY1"
        Me.nudPosImgY1.Size = New System.Drawing.Size(69, 19)
        Me.nudPosImgY1.TabIndex = 23
        Me.nudPosImgY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImgFileSub
        '
        Me.lblImgFileSub.AutoSize = True
        Me.lblImgFileSub.Location = New System.Drawing.Point(109, 49)
        Me.lblImgFileSub.Name = "lblImgFileSub"
        Me.lblImgFileSub.Size = New System.Drawing.Size(53, 12)
        Me.lblImgFileSub.TabIndex = 21
        Me.lblImgFileSub.Text = "ファイル名:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(208, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 12)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "[X]"
        '
        'pbxImgFile1
        '
        Me.pbxImgFile1.Location = New System.Drawing.Point(7, 12)
        Me.pbxImgFile1.Name = "pbxImgFile1"
        Me.pbxImgFile1.Size = New System.Drawing.Size(81, 75)
        Me.pbxImgFile1.TabIndex = 18
        Me.pbxImgFile1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(289, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 12)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "[Y]"
        '
        'lblImgSizeSub
        '
        Me.lblImgSizeSub.AutoSize = True
        Me.lblImgSizeSub.Location = New System.Drawing.Point(109, 68)
        Me.lblImgSizeSub.Name = "lblImgSizeSub"
        Me.lblImgSizeSub.Size = New System.Drawing.Size(28, 12)
        Me.lblImgSizeSub.TabIndex = 20
        Me.lblImgSizeSub.Text = "Size:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rbtnMoveRandom_SubImg)
        Me.GroupBox7.Controls.Add(Me.rbtnMoveL2R_SubImg)
        Me.GroupBox7.Controls.Add(Me.rbtnMoveD2U_SubImg)
        Me.GroupBox7.Controls.Add(Me.rbtnMoveU2D_SubImg)
        Me.GroupBox7.Controls.Add(Me.rbtnMoveStop_SubImg)
        Me.GroupBox7.Controls.Add(Me.rbtnMoveR2L_SubImg)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Location = New System.Drawing.Point(11, 150)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(368, 89)
        Me.GroupBox7.TabIndex = 60
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "サブイメージ（移動）"
        '
        'rbtnMoveRandom_SubImg
        '
        Me.rbtnMoveRandom_SubImg.AutoSize = True
        Me.rbtnMoveRandom_SubImg.Location = New System.Drawing.Point(100, 18)
        Me.rbtnMoveRandom_SubImg.Name = "rbtnMoveRandom_SubImg"
        Me.rbtnMoveRandom_SubImg.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveRandom_SubImg.TabIndex = 60
        Me.rbtnMoveRandom_SubImg.TabStop = True
        Me.rbtnMoveRandom_SubImg.Text = "移動：ランダム"
        Me.rbtnMoveRandom_SubImg.UseVisualStyleBackColor = True
        '
        'rbtnMoveL2R_SubImg
        '
        Me.rbtnMoveL2R_SubImg.AutoSize = True
        Me.rbtnMoveL2R_SubImg.Location = New System.Drawing.Point(101, 40)
        Me.rbtnMoveL2R_SubImg.Name = "rbtnMoveL2R_SubImg"
        Me.rbtnMoveL2R_SubImg.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveL2R_SubImg.TabIndex = 59
        Me.rbtnMoveL2R_SubImg.TabStop = True
        Me.rbtnMoveL2R_SubImg.Text = "移動：左➡右"
        Me.rbtnMoveL2R_SubImg.UseVisualStyleBackColor = True
        '
        'rbtnMoveD2U_SubImg
        '
        Me.rbtnMoveD2U_SubImg.AutoSize = True
        Me.rbtnMoveD2U_SubImg.Location = New System.Drawing.Point(101, 62)
        Me.rbtnMoveD2U_SubImg.Name = "rbtnMoveD2U_SubImg"
        Me.rbtnMoveD2U_SubImg.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveD2U_SubImg.TabIndex = 58
        Me.rbtnMoveD2U_SubImg.TabStop = True
        Me.rbtnMoveD2U_SubImg.Text = "移動：下➡上"
        Me.rbtnMoveD2U_SubImg.UseVisualStyleBackColor = True
        '
        'rbtnMoveU2D_SubImg
        '
        Me.rbtnMoveU2D_SubImg.AutoSize = True
        Me.rbtnMoveU2D_SubImg.Location = New System.Drawing.Point(6, 62)
        Me.rbtnMoveU2D_SubImg.Name = "rbtnMoveU2D_SubImg"
        Me.rbtnMoveU2D_SubImg.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveU2D_SubImg.TabIndex = 57
        Me.rbtnMoveU2D_SubImg.TabStop = True
        Me.rbtnMoveU2D_SubImg.Text = "移動：上➡下"
        Me.rbtnMoveU2D_SubImg.UseVisualStyleBackColor = True
        '
        'rbtnMoveStop_SubImg
        '
        Me.rbtnMoveStop_SubImg.AutoSize = True
        Me.rbtnMoveStop_SubImg.Location = New System.Drawing.Point(6, 18)
        Me.rbtnMoveStop_SubImg.Name = "rbtnMoveStop_SubImg"
        Me.rbtnMoveStop_SubImg.Size = New System.Drawing.Size(74, 16)
        Me.rbtnMoveStop_SubImg.TabIndex = 56
        Me.rbtnMoveStop_SubImg.TabStop = True
        Me.rbtnMoveStop_SubImg.Text = "移動：無し"
        Me.rbtnMoveStop_SubImg.UseVisualStyleBackColor = True
        '
        'rbtnMoveR2L_SubImg
        '
        Me.rbtnMoveR2L_SubImg.AutoSize = True
        Me.rbtnMoveR2L_SubImg.Location = New System.Drawing.Point(6, 40)
        Me.rbtnMoveR2L_SubImg.Name = "rbtnMoveR2L_SubImg"
        Me.rbtnMoveR2L_SubImg.Size = New System.Drawing.Size(89, 16)
        Me.rbtnMoveR2L_SubImg.TabIndex = 44
        Me.rbtnMoveR2L_SubImg.TabStop = True
        Me.rbtnMoveR2L_SubImg.Text = "移動：右➡左"
        Me.rbtnMoveR2L_SubImg.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(302, 20)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(41, 19)
        Me.NumericUpDown1.TabIndex = 36
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(215, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 12)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "[テロップの速度]"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightYellow
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Location = New System.Drawing.Point(394, 150)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 242)
        Me.Panel1.TabIndex = 64
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rbtnSubImg_Back)
        Me.GroupBox9.Controls.Add(Me.rbtnSubImg_Front)
        Me.GroupBox9.Location = New System.Drawing.Point(11, 105)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(367, 42)
        Me.GroupBox9.TabIndex = 64
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "サブイメージ　前後関係"
        '
        'rbtnSubImg_Back
        '
        Me.rbtnSubImg_Back.AutoSize = True
        Me.rbtnSubImg_Back.Location = New System.Drawing.Point(100, 18)
        Me.rbtnSubImg_Back.Name = "rbtnSubImg_Back"
        Me.rbtnSubImg_Back.Size = New System.Drawing.Size(47, 16)
        Me.rbtnSubImg_Back.TabIndex = 69
        Me.rbtnSubImg_Back.TabStop = True
        Me.rbtnSubImg_Back.Text = "背面"
        Me.rbtnSubImg_Back.UseVisualStyleBackColor = True
        '
        'rbtnSubImg_Front
        '
        Me.rbtnSubImg_Front.AutoSize = True
        Me.rbtnSubImg_Front.Location = New System.Drawing.Point(6, 18)
        Me.rbtnSubImg_Front.Name = "rbtnSubImg_Front"
        Me.rbtnSubImg_Front.Size = New System.Drawing.Size(47, 16)
        Me.rbtnSubImg_Front.TabIndex = 68
        Me.rbtnSubImg_Front.TabStop = True
        Me.rbtnSubImg_Front.Text = "前面"
        Me.rbtnSubImg_Front.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGreen
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Location = New System.Drawing.Point(0, 150)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(393, 331)
        Me.Panel2.TabIndex = 65
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightPink
        Me.Panel3.Controls.Add(Me.btnEnd)
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.btnExe)
        Me.Panel3.Location = New System.Drawing.Point(0, 24)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(786, 120)
        Me.Panel3.TabIndex = 66
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightCyan
        Me.Panel4.Controls.Add(Me.GroupBox8)
        Me.Panel4.Location = New System.Drawing.Point(394, 390)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(395, 92)
        Me.Panel4.TabIndex = 67
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.nudHosei0_Delta)
        Me.GroupBox8.Controls.Add(Me.lblHosei0)
        Me.GroupBox8.Controls.Add(Me.nudHosei0_th)
        Me.GroupBox8.Controls.Add(Me.nudHosei1_Delta)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.nudHosei1_Th)
        Me.GroupBox8.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(190, 73)
        Me.GroupBox8.TabIndex = 63
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "透過部分の補正"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(145, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 12)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "[Delta]"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(99, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 12)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "[th]"
        '
        'nudHosei0_Delta
        '
        Me.nudHosei0_Delta.Location = New System.Drawing.Point(149, 28)
        Me.nudHosei0_Delta.Name = "nudHosei0_Delta"
        Me.nudHosei0_Delta.Size = New System.Drawing.Size(37, 19)
        Me.nudHosei0_Delta.TabIndex = 67
        '
        'lblHosei0
        '
        Me.lblHosei0.AutoSize = True
        Me.lblHosei0.Location = New System.Drawing.Point(20, 35)
        Me.lblHosei0.Name = "lblHosei0"
        Me.lblHosei0.Size = New System.Drawing.Size(76, 12)
        Me.lblHosei0.TabIndex = 61
        Me.lblHosei0.Text = "[メインイメージ]"
        '
        'nudHosei0_th
        '
        Me.nudHosei0_th.Location = New System.Drawing.Point(100, 28)
        Me.nudHosei0_th.Name = "nudHosei0_th"
        Me.nudHosei0_th.Size = New System.Drawing.Size(37, 19)
        Me.nudHosei0_th.TabIndex = 66
        '
        'nudHosei1_Delta
        '
        Me.nudHosei1_Delta.Location = New System.Drawing.Point(149, 50)
        Me.nudHosei1_Delta.Name = "nudHosei1_Delta"
        Me.nudHosei1_Delta.Size = New System.Drawing.Size(37, 19)
        Me.nudHosei1_Delta.TabIndex = 65
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(20, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 12)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "[サブイメージ]"
        '
        'nudHosei1_Th
        '
        Me.nudHosei1_Th.Location = New System.Drawing.Point(100, 50)
        Me.nudHosei1_Th.Name = "nudHosei1_Th"
        Me.nudHosei1_Th.Size = New System.Drawing.Size(37, 19)
        Me.nudHosei1_Th.TabIndex = 64
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 474)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Form2"
        Me.Text = "Form2"
        CType(Me.nudPosOrgY1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPosOrgX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxImgFile0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPosTelopX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPosTelopY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTimeSec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudPosImgX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPosImgY1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxImgFile1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudHosei0_Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHosei0_th, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHosei1_Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHosei1_Th, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents nudPosOrgY1 As NumericUpDown
    Friend WithEvents nudPosOrgX1 As NumericUpDown
    Friend WithEvents lblImgSize1 As Label
    Friend WithEvents pbxImgFile0 As PictureBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents tbxString1 As TextBox
    Friend WithEvents nudFontSize As NumericUpDown
    Friend WithEvents lbxFont As ListBox
    Friend WithEvents lbxStyle As ListBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents nudPosTelopX As NumericUpDown
    Friend WithEvents nudShiftStep As NumericUpDown
    Friend WithEvents nudPosTelopY As NumericUpDown
    Friend WithEvents rbtnLoopNum As RadioButton
    Friend WithEvents rbtnLoopTime As RadioButton
    Friend WithEvents rbtnNonStop As RadioButton
    Friend WithEvents nudLoopNum As NumericUpDown
    Friend WithEvents nudTimeSec As NumericUpDown
    Friend WithEvents btnExe As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents lbxFontColor As ListBox
    Friend WithEvents lblFontColor As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents rbtnMoveStop As RadioButton
    Friend WithEvents rbtnMoveR2L As RadioButton
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents rbtnMoveD2U As RadioButton
    Friend WithEvents rbtnMoveU2D As RadioButton
    Friend WithEvents rbtnMoveL2R As RadioButton
    Friend WithEvents btnEnd As Button
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents lblImgFile1 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents nudPosImgX1 As NumericUpDown
    Friend WithEvents nudPosImgY1 As NumericUpDown
    Friend WithEvents lblImgFileSub As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents pbxImgFile1 As PictureBox
    Friend WithEvents Label15 As Label
    Friend WithEvents lblImgSizeSub As Label
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents rbtnMoveL2R_SubImg As RadioButton
    Friend WithEvents rbtnMoveD2U_SubImg As RadioButton
    Friend WithEvents rbtnMoveU2D_SubImg As RadioButton
    Friend WithEvents rbtnMoveStop_SubImg As RadioButton
    Friend WithEvents rbtnMoveR2L_SubImg As RadioButton
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents rbtnMoveRandom As RadioButton
    Friend WithEvents rbtnMoveRandom_SubImg As RadioButton
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents lblHosei0 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents nudHosei1_Delta As NumericUpDown
    Friend WithEvents nudHosei1_Th As NumericUpDown
    Friend WithEvents nudHosei0_Delta As NumericUpDown
    Friend WithEvents nudHosei0_th As NumericUpDown
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents rbtnSubImg_Back As RadioButton
    Friend WithEvents rbtnSubImg_Front As RadioButton
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
End Class
