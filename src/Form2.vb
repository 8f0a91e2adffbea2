''' <summary>
''' Runs the settings window for a moving caption ("telop") shown over a main JPEG, with an optional
''' second JPEG as an overlay. Nearly every control handler copies its value into shared state on
''' Form1 (infoString, infoImgFile0/1, exeMode, exeModeS1) and moves the preview windows: Form3
''' shows the main image with its caption label, and Form4 shows the sub image with white made
''' transparent. A main image has to be loaded first, because that enables the sub-image menu item
''' and the run button, and the sub image's limits come from the main image's size. btnExe_Click
''' hands control to Form1.main_SetUp and Form1.main, and closes the other forms when EmergencyStop
''' is set. WndProc places the caption by click, and two menu items save or load settings through
''' Form1.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' True from btnPosTelop_Click until the next left-button release handled in WndProc; while it
    ''' is set, the caption X/Y spinner handlers do not write posTelop.
    ''' </summary>
    Dim setPosTelop As Boolean
    ''' <summary>
    ''' True only while btnExe_Click is inside the run; btnEnd_Click reads it to decide whether to
    ''' close the forms itself or leave that to btnExe_Click.
    ''' </summary>
    Public flgExeOn As Boolean


    ''' <summary>
    ''' Sets defaults for the whole window; several assignments here raise ValueChanged or
    ''' CheckedChanged handlers, and those handlers push the values into Form1's shared state.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-----------------------------------------------
        ' メイン
        '-----------------------------------------------
        Form1.WindowState = FormWindowState.Minimized

        ' With no control box the window has no close button, so btnEnd_Click is the way to quit
        ' from here.
        ControlBox = False
        Text = ""
        ToolTip1 = New ToolTip(components)
        ToolTip1.SetToolTip(pbxImgFile0, "このイメージファイル上で、テロップが流れます。")
        ToolTip1.SetToolTip(nudPosOrgX1, "マウスホイールで、設定できます。" & vbCrLf & "左上が原点になります。")
        ToolTip1.SetToolTip(nudPosOrgY1, "マウスホイールで、設定できます。" & vbCrLf & "左上が原点になります。")
        ToolTip1.SetToolTip(nudPosTelopX, "マウスホイールで、設定できます。" & vbCrLf & "左上が原点になります。")
        ToolTip1.SetToolTip(nudPosTelopY, "マウスホイールで、設定できます。" & vbCrLf & "左上が原点になります。")
        ToolTip1.SetToolTip(lbxFont, "クリックして、青色表示になったら選択確定です。")
        ToolTip1.SetToolTip(lbxFontColor, "クリックして、青色表示になったら選択確定です。")
        ToolTip1.SetToolTip(lbxStyle, "クリックして、青色表示になったら選択確定です。")
        ToolTip1.SetToolTip(btnExe, "実行後の終了方法：" & vbCrLf & "  イメージファイルの透過でない部分をクリックして[ESC]を押す。" & vbCrLf & "  タスクバーから選択してウインドウを閉じるを選択する。")
        Text = Form1.infoLicense.softWareName & "  Ver." & Form1.infoLicense.Ver
        ' Equal maximum and minimum sizes pin the window at its designed size.
        MaximumSize = Size
        MinimumSize = Size
        setPosTelop = False
        flgExeOn = False
        btnExe.Enabled = False
        ' Setting Checked raises CheckedChanged only when the state changes; these defaults select
        ' caption right-to-left, sub image right-to-left, loop-count mode and sub image in front.
        rbtnMoveR2L.Checked = True
        rbtnMoveR2L_SubImg.Checked = True
        rbtnLoopNum.Checked = True
        rbtnSubImg_Front.Checked = True
        ' Setting the origin spinners runs their ValueChanged handlers, which move Form1 and Form3
        ' to the stored origin.
        nudPosOrgX1.Value = Form1.infoImgFile0.pos.X
        nudPosOrgY1.Value = Form1.infoImgFile0.pos.Y
        ' Setting X writes both spinners into posTelop, so Y is taken from a copy.
        Dim posTelop As Point = Form1.infoString.posTelop
        nudPosTelopX.Value = posTelop.X
        nudPosTelopY.Value = posTelop.Y
        pbxImgFile1.SizeMode = PictureBoxSizeMode.StretchImage
        lblFontColor.Text = "   "
        ' Setting the text raises TextChanged, so infoString.str and Form3's caption label start
        ' with this default.
        tbxString1.Text = "テロップ"

        '-----------------------------------------------
        ' テロップ
        '-----------------------------------------------
        TopMost = True
        '-----------------------------------------------
        ' サブメイン
        '-----------------------------------------------
        ToolStripLabel3.Enabled = False
        ' Maximum is raised before Minimum and Value, so 235 lies inside [200, 255] when assigned,
        ' because NumericUpDown rejects values outside its range; the ValueChanged handlers then
        ' store th = 235 and delta = 30.
        nudHosei0_th.Maximum = 255
        nudHosei0_th.Minimum = 200
        nudHosei0_th.Value = 235
        nudHosei0_Delta.Maximum = 50
        nudHosei0_Delta.Value = 30
        nudHosei1_Th.Maximum = 255
        nudHosei1_Th.Minimum = 200
        nudHosei1_Th.Value = 235
        nudHosei1_Delta.Maximum = 50
        nudHosei1_Delta.Value = 30

    End Sub

    '----------------------------------------------------------
    ' テロップ　位置設定のためのマウス制御
    '----------------------------------------------------------
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Base processing runs first inside its own Try, so an exception there does not stop the
        ' caption-placement handling below.
        Try
            MyBase.WndProc(m)
        Catch ex As Exception
        End Try
        ' All custom handling below runs only while placement is armed by btnPosTelop_Click.
        If setPosTelop Then
            Dim pX As Integer = 0
            Dim pY As Integer = 0
            Try
                ' 0x202 is WM_LBUTTONUP; the screen cursor position is taken on release, not from
                ' the message parameters.
                If m.Msg = &H202 Then  'マウスの左ボタンを離した時  
                    Capture = True  'マウス移動を捕捉  
                    pX = Windows.Forms.Cursor.Position.X  'マウスのx座標を取得
                    pY = Windows.Forms.Cursor.Position.Y  'マウスのy座標を取得

                    If setPosTelop Then
                        ' The screen position becomes an offset from the main image origin; for
                        ' example, a cursor at (600, 400) with the origin at (500, 300) gives
                        ' posTelop (100, 100).
                        Form1.infoString.posTelop.X = pX - Form1.infoImgFile0.pos.X
                        Form1.infoString.posTelop.Y = pY - Form1.infoImgFile0.pos.Y
                        ' setPosTelop is still True here, so the spinner ValueChanged handlers
                        ' skip their work; that is why Form3's label is positioned directly on the
                        ' next lines and the flag is cleared afterwards.
                        nudPosTelopX.Value = Form1.infoString.posTelop.X
                        nudPosTelopY.Value = Form1.infoString.posTelop.Y
                        setPosTelop = False
                        Form3.lblTelop.Location = New Point(Form1.infoString.posTelop.X, Form1.infoString.posTelop.Y)
                        TopMost = True
                    End If
                End If
                ' Capture is kept and the cursor is set to an arrow on every message while
                ' placement is armed.
                Capture = True  'マウス移動を捕捉  
                Cursor = Cursors.Arrow  'マウスカーソルの種類を指定  
                'マウスによるウインドウの移動を禁止
                If m.Msg = &H84 Then  'WM_NCHITTEST?かどうか調べる  
                    ' When hit-testing reports HTCLIENT (1), returning HTCAPTION (2) makes Windows
                    ' treat a drag in the client area like a drag on the title bar, so the window
                    ' moves.
                    If m.Result.ToInt32 = &H1 Then  'WM_NCHITTEST?の戻り値がHTCLIENT?かどうか調べる  
                        'HTCLIENTをHTCAPTION?に変更する  
                        m.Result = New System.IntPtr(&H2)
                    End If
                End If
            Catch ex As Exception
                ' Exceptions from the placement code are absorbed, and pending messages are pumped
                ' so the window stays responsive.
                Application.DoEvents()
            End Try
        End If
    End Sub

    '---------------------------------------------------------------
    ' メイン画像　イメージファイル　選択
    '---------------------------------------------------------------
    Function getFilePathJpeg0() As Boolean
        ' Picks the main image; the path is stored and True returned only when the dialog ends
        ' with OK, so a cancel keeps the earlier path.
        OpenFileDialog1.Title = "イメージファイルの選択"
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.Filter = "JPEGファイル(*.jpg;*.jpeg)|*.jpg;*.jpeg"
        '［開く］ボタンがクリックされた時の処理  
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Only the path is stored here; setMainImg does the loading.
            Form1.infoImgFile0.path = OpenFileDialog1.FileName
            Return True
        End If
        Return False
    End Function
    '---------------------------------------------------------------
    ' サブ画像　イメージファイル　選択
    '---------------------------------------------------------------
    Function getFilePathJpeg2() As Boolean
        ' Picks the sub image and also fills the preview and labels straight away.
        OpenFileDialog1.Title = "イメージファイルの選択"
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.Filter = "JPEGファイル(*.jpg;*.jpeg)|*.jpg;*.jpeg"
        '［開く］ボタンがクリックされた時の処理  
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Form1.infoImgFile1.path = OpenFileDialog1.FileName
            ' Image.FromFile keeps the file open for as long as the image lives.
            pbxImgFile1.Image = Image.FromFile(Form1.infoImgFile1.path)
            lblImgFileSub.Text = "ファイル名: " & IO.Path.GetFileName(Form1.infoImgFile1.path)
            ' The size shown comes from infoSubImg, not from infoImgFile1 as setSubImg uses.
            lblImgSizeSub.Text = "Size: " & Form1.infoSubImg.imgSize.Width & "x" & Form1.infoSubImg.imgSize.Height
            Return True
        End If
        Return False
    End Function
    '---------------------------------------------------------------
    ' サブ画像　イメージファイル　選択
    '---------------------------------------------------------------
    Function getFilePathJpeg1() As Boolean
        ' Picks the sub image path only; the caller, ToolStripLabel3_Click, then runs setSubImg to
        ' load it.
        OpenFileDialog1.Title = "イメージファイルの選択"
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.Filter = "JPEGファイル(*.jpg;*.jpeg)|*.jpg;*.jpeg"
        '［開く］ボタンがクリックされた時の処理  
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Form1.infoImgFile1.path = OpenFileDialog1.FileName
            Return True
        End If
        Return False
    End Function
    '-----------------------------------------------------------
    ' サブ画像の透過補正
    '-----------------------------------------------------------
    Sub hoseiBmp(ByRef bmp As Bitmap)
        ' Turns near-white, near-gray pixels pure white so that setSubImg's MakeTransparent(White)
        ' also removes JPEG noise around a white background; the bitmap is changed in place.
        Dim i, j As Int16
        Dim col As Color
        Dim cR, cG, cB As Int16
        Dim th As Byte
        Dim delta As Int16

        ' The limits come from infoImgFile1, which is filled by the nudHosei1 spinners (th 200 to
        ' 255, delta up to 50).
        th = Form1.infoImgFile1.th
        delta = Form1.infoImgFile1.delta
        For i = 0 To bmp.Width - 1
            For j = 0 To bmp.Height - 1
                col = bmp.GetPixel(i, j)
                cR = col.R
                cG = col.G
                cB = col.B
                ' The comparison is strict, so th = 255 matches no pixel; with th = 235 and delta
                ' = 30, the pixel (240, 250, 245) passes here.
                If col.R > th And col.G > th And col.B > th Then
                    ' Channel differences must all stay below delta: (240, 250, 245) differs by
                    ' 10, 5 and 5, so it becomes white; (240, 250, 200) already failed the
                    ' brightness test.
                    If Math.Abs(cR - cG) < delta And Math.Abs(cB - cG) < delta And Math.Abs(cR - cB) < delta Then
                        bmp.SetPixel(i, j, Color.White)
                    End If
                End If
            Next
        Next
    End Sub

    '---------------------------------------------------------------
    ' 画像　イメージファイル　選択ボタン
    '---------------------------------------------------------------
    Private Sub btnGetImgFile_Click(sender As Object, e As EventArgs)
    End Sub

    '----------------------------------------------------------------
    ' テロップ　フォント
    '----------------------------------------------------------------
    Private Sub lbxFont_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxFont.SelectedIndexChanged
        ' The index is stored before Form3.setTelopFont is called, so that call runs once
        ' infoString holds the new choice.
        Form1.infoString.fontNo = lbxFont.SelectedIndex
        Form3.setTelopFont()
    End Sub

    '----------------------------------------------------------------
    ' テロップ　サイズ
    '----------------------------------------------------------------
    Private Sub nudFontSize_ValueChanged(sender As Object, e As EventArgs) Handles nudFontSize.ValueChanged
        ' The spinner's Decimal value is converted on assignment to the type of fontSize.
        Form1.infoString.fontSize = nudFontSize.Value
        Form3.setTelopFont()
    End Sub

    '----------------------------------------------------------------
    ' テロップ　テキスト
    '----------------------------------------------------------------
    Private Sub tbxString1_TextChanged(sender As Object, e As EventArgs) Handles tbxString1.TextChanged
        ' The text goes both to the shared settings and straight onto Form3's caption label, so
        ' the preview follows each keystroke.
        Form1.infoString.str = tbxString1.Text
        Form3.lblTelop.Text = tbxString1.Text
    End Sub



    '-------------------------------------------------------------------
    ' 原点　確認ボタン
    '-------------------------------------------------------------------
    Private Sub btnPosOrg_Click(sender As Object, e As EventArgs)
        ' Shows Form3 so the main image can be seen at the current origin.
        Capture = True  'マウス移動を捕捉  
        Form3.Show()
    End Sub

    '-------------------------------------------------------------------
    ' テロップ位置指定　設定ボタン
    '-------------------------------------------------------------------
    Private Sub btnPosTelop_Click(sender As Object, e As EventArgs)
        ' Arms click placement; WndProc records the caption position on the next left-button
        ' release and then disarms it.
        setPosTelop = True
        Capture = True  'マウス移動を捕捉  
    End Sub

    '-------------------------------------------------------------------
    ' 画像位置　調整　原点設定　X
    '-------------------------------------------------------------------

    Private Sub nudPosOrgX_ValueChanged(sender As Object, e As EventArgs) Handles nudPosOrgX1.ValueChanged
        ' Both axes are re-read from the spinners, so the X and Y handlers store the same origin
        ' whichever one fired.
        Form1.infoImgFile0.pos.X = nudPosOrgX1.Value
        Form1.infoImgFile0.pos.Y = nudPosOrgY1.Value
        ' Form1 and Form3 are both moved to the origin so the run window and the preview stay
        ' aligned.
        Form1.Location = New Point(Form1.infoImgFile0.pos.X, Form1.infoImgFile0.pos.Y)
        Form3.Location = New Point(Form1.infoImgFile0.pos.X, Form1.infoImgFile0.pos.Y)
    End Sub
    '-------------------------------------------------------------------
    ' 画像位置　調整　原点設定　Y
    '-------------------------------------------------------------------

    Private Sub nudPosOrgY_ValueChanged(sender As Object, e As EventArgs) Handles nudPosOrgY1.ValueChanged
        Form1.infoImgFile0.pos.X = nudPosOrgX1.Value
        Form1.infoImgFile0.pos.Y = nudPosOrgY1.Value
        Form1.Location = New Point(Form1.infoImgFile0.pos.X, Form1.infoImgFile0.pos.Y)
        Form3.Location = New Point(Form1.infoImgFile0.pos.X, Form1.infoImgFile0.pos.Y)
    End Sub

    '-------------------------------------------------------------------
    ' 画像位置　調整　原点設定　X　　サブイメージ
    '-------------------------------------------------------------------
    Private Sub nudPosImgX1_ValueChanged(sender As Object, e As EventArgs) Handles nudPosImgX1.ValueChanged
        ' Only X is stored; Y keeps the value last written by nudPosImgY1.
        Form1.infoImgFile1.pos.X = nudPosImgX1.Value
        Dim pos As Point

        If flgExeOn Then
            ' The sub-image offset is relative to the main image origin; with origin (150, 140)
            ' and offset (300, 250), Form4 lands at (450, 390).
            pos.X = Form1.infoImgFile1.pos.X + Form1.infoImgFile0.pos.X
            pos.Y = Form1.infoImgFile1.pos.Y + Form1.infoImgFile0.pos.Y
        Else
            pos.X = Form1.infoImgFile1.pos.X + Form1.infoImgFile0.pos.X
            pos.Y = Form1.infoImgFile1.pos.Y + Form1.infoImgFile0.pos.Y
        End If
        ' The sub-image preview window is moved to the absolute screen position.
        Form4.Location = New Point(pos.X, pos.Y)
    End Sub
    '-------------------------------------------------------------------
    ' 画像位置　調整　原点設定　Y　　サブイメージ
    '-------------------------------------------------------------------

    Private Sub nudPosImgY1_ValueChanged(sender As Object, e As EventArgs) Handles nudPosImgY1.ValueChanged
        Form1.infoImgFile1.pos.Y = nudPosImgY1.Value
        Dim pos As Point

        If flgExeOn Then
            pos.X = Form1.infoImgFile1.pos.X + Form1.infoImgFile0.pos.X
            pos.Y = Form1.infoImgFile1.pos.Y + Form1.infoImgFile0.pos.Y
        Else
            pos.X = Form1.infoImgFile1.pos.X + Form1.infoImgFile0.pos.X
            pos.Y = Form1.infoImgFile1.pos.Y + Form1.infoImgFile0.pos.Y
        End If
        Form4.Location = New Point(pos.X, pos.Y)

    End Sub

    '--------------------------------------------------------------
    ' テロップ位置指定　テキストＸ
    '--------------------------------------------------------------
    Private Sub nudPosTelopX_ValueChanged(sender As Object, e As EventArgs) Handles nudPosTelopX.ValueChanged
        ' Skipped while click placement is armed, so the spinner updates made by WndProc do not
        ' write back into posTelop.
        If Not setPosTelop Then
            Form1.infoString.posTelop.X = nudPosTelopX.Value
            Form1.infoString.posTelop.Y = nudPosTelopY.Value
            Form3.lblTelop.Location = New Point(Form1.infoString.posTelop.X, Form1.infoString.posTelop.Y)
            Form1.lblTelop.Location = New Point(Form1.infoString.posTelop.X, Form1.infoString.posTelop.Y)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the X handler: both axes are re-read, and the caption labels on Form3 and Form1 are
    ''' moved.
    ''' </summary>
    Private Sub nudPosTelopY_ValueChanged_1(sender As Object, e As EventArgs) Handles nudPosTelopY.ValueChanged
        If Not setPosTelop Then
            Form1.infoString.posTelop.X = nudPosTelopX.Value
            Form1.infoString.posTelop.Y = nudPosTelopY.Value
            Form3.lblTelop.Location = New Point(Form1.infoString.posTelop.X, Form1.infoString.posTelop.Y)
            Form1.lblTelop.Location = New Point(Form1.infoString.posTelop.X, Form1.infoString.posTelop.Y)
        End If
    End Sub

    '----------------------------------------------------------------
    ' ループ　条件設定　モード
    '----------------------------------------------------------------
    Private Sub rbtnLoopNum_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnLoopNum.CheckedChanged
        ' Acts only for the button that becomes checked; the handler of the button losing its
        ' check does nothing, so exactly one of the three mode flags ends up True.
        If rbtnLoopNum.Checked Then
            Form1.exeMode.modeLoop = True
            Form1.exeMode.modeTime = False
            Form1.exeMode.modeNonStop = False
        End If
    End Sub
    Private Sub rbtnLoopTime_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnLoopTime.CheckedChanged
        If rbtnLoopTime.Checked Then
            Form1.exeMode.modeLoop = False
            Form1.exeMode.modeTime = True
            Form1.exeMode.modeNonStop = False
        End If
    End Sub
    Private Sub rbtnNonStop_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnNonStop.CheckedChanged
        If rbtnNonStop.Checked Then
            Form1.exeMode.modeLoop = False
            Form1.exeMode.modeTime = False
            Form1.exeMode.modeNonStop = True
        End If
    End Sub
    '----------------------------------------------------------------
    ' ループ　条件設定　回数
    '----------------------------------------------------------------
    Private Sub nudLoopNum_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopNum.ValueChanged
        ' ValueChanged fires only on change, so btnExe_Click copies this value again at run time.
        Form1.exeMode.loopNum = nudLoopNum.Value
    End Sub
    '----------------------------------------------------------------
    ' ループ　条件設定　秒数
    '----------------------------------------------------------------
    Private Sub nudTimeSec_ValueChanged(sender As Object, e As EventArgs) Handles nudTimeSec.ValueChanged
        Form1.exeMode.TimeSec = nudTimeSec.Value
    End Sub

    '----------------------------------------------------------------
    ' テロップ　速度
    '----------------------------------------------------------------
    Private Sub nudShiftStep_ValueChanged(sender As Object, e As EventArgs) Handles nudShiftStep.ValueChanged
        Form1.exeMode.nudShiftStep = nudShiftStep.Value
    End Sub

    '----------------------------------------------------------------
    ' 実行
    '----------------------------------------------------------------
    Private Sub btnExe_Click(sender As Object, e As EventArgs) Handles btnExe.Click
        ' The chosen mode's value is re-read because a spinner left at its designed value never
        ' raised ValueChanged.
        If rbtnLoopNum.Checked Then
            Form1.exeMode.loopNum = nudLoopNum.Value
        ElseIf rbtnLoopTime.Checked Then
            Form1.exeMode.TimeSec = nudTimeSec.Value
        End If
        ' Stays set for the whole run so btnEnd_Click only signals a stop instead of closing forms
        ' under the running code.
        flgExeOn = True
        ' main runs only when main_SetUp reports True.
        If Form1.main_SetUp() Then Form1.main()

        ' After a stop request, each form is closed in its own Try so a failure on one does not
        ' keep the others open.
        If Form1.EmergencyStop Then
            Try
                Form4.Close()
            Catch ex As Exception

            End Try
            Try
                Form3.Close()
            Catch ex As Exception

            End Try
            Try
                Form1.Close()
            Catch ex As Exception

            End Try
        End If
        ' Cleared on every path once the run returns.
        flgExeOn = False
    End Sub

    '----------------------------------------------------------------
    ' テロップ　フォント色
    '----------------------------------------------------------------
    Private Sub lbxFontColor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxFontColor.SelectedIndexChanged
        ' The same opaque color built from the selected infoColor entry goes to Form1's caption,
        ' Form3's caption and the swatch label, and the index is kept for the run.
        Form1.lblTelop.ForeColor = Color.FromArgb(Form1.infoColor(lbxFontColor.SelectedIndex).R, Form1.infoColor(lbxFontColor.SelectedIndex).G, Form1.infoColor(lbxFontColor.SelectedIndex).B)
        Form3.lblTelop.ForeColor = Color.FromArgb(Form1.infoColor(lbxFontColor.SelectedIndex).R, Form1.infoColor(lbxFontColor.SelectedIndex).G, Form1.infoColor(lbxFontColor.SelectedIndex).B)
        lblFontColor.BackColor = Color.FromArgb(Form1.infoColor(lbxFontColor.SelectedIndex).R, Form1.infoColor(lbxFontColor.SelectedIndex).G, Form1.infoColor(lbxFontColor.SelectedIndex).B)
        Form1.infoString.fontCol_No = lbxFontColor.SelectedIndex
    End Sub

    '----------------------------------------------------------------
    ' テロップ　スタイル
    '----------------------------------------------------------------
    Private Sub lbxStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxStyle.SelectedIndexChanged
        ' As with the font, the style index is stored before setTelopFont reads the shared
        ' settings.
        Form1.infoString.fontStyle = lbxStyle.SelectedIndex
        Form3.setTelopFont()
    End Sub

    '--------------------------------------------------------------
    ' テロップ　移動方向　条件設定
    '--------------------------------------------------------------
    Private Sub rbtnMoveStop_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveStop.CheckedChanged
        ' The six direction flags are kept mutually exclusive, with exactly one True; each handler
        ' acts only for the button becoming checked.
        If rbtnMoveStop.Checked Then
            Form1.exeMode.move.Non = True
            Form1.exeMode.move.R2L = False
            Form1.exeMode.move.U2D = False
            Form1.exeMode.move.D2U = False
            Form1.exeMode.move.L2R = False
            ' A caption that stays never wraps, so the loop count is dropped with its button.
            rbtnLoopNum.Checked = False
            Form1.exeMode.modeLoop = False
            Form1.exeMode.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveR2L_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveR2L.CheckedChanged
        If rbtnMoveR2L.Checked Then
            Form1.exeMode.move.Non = False
            Form1.exeMode.move.R2L = True
            Form1.exeMode.move.U2D = False
            Form1.exeMode.move.D2U = False
            Form1.exeMode.move.L2R = False
            Form1.exeMode.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveU2D_CheckedChanged_1(sender As Object, e As EventArgs) Handles rbtnMoveU2D.CheckedChanged
        If rbtnMoveU2D.Checked Then
            Form1.exeMode.move.Non = False
            Form1.exeMode.move.R2L = False
            Form1.exeMode.move.U2D = True
            Form1.exeMode.move.D2U = False
            Form1.exeMode.move.L2R = False
            Form1.exeMode.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveD2U_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveD2U.CheckedChanged
        If rbtnMoveD2U.Checked Then
            Form1.exeMode.move.Non = False
            Form1.exeMode.move.R2L = False
            Form1.exeMode.move.U2D = False
            Form1.exeMode.move.D2U = True
            Form1.exeMode.move.L2R = False
            Form1.exeMode.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveL2R_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveL2R.CheckedChanged
        If rbtnMoveL2R.Checked Then
            Form1.exeMode.move.Non = False
            Form1.exeMode.move.R2L = False
            Form1.exeMode.move.U2D = False
            Form1.exeMode.move.D2U = False
            Form1.exeMode.move.L2R = True
            Form1.exeMode.move.Random = False
        End If
    End Sub

    ''' <summary>
    ''' Random excludes every fixed direction, like the other five choices.
    ''' </summary>
    Private Sub rbtnMoveRandom_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveRandom.CheckedChanged
        If rbtnMoveRandom.Checked Then
            Form1.exeMode.move.Non = False
            Form1.exeMode.move.R2L = False
            Form1.exeMode.move.U2D = False
            Form1.exeMode.move.D2U = False
            Form1.exeMode.move.L2R = False
            Form1.exeMode.move.Random = True
        End If
    End Sub


    '------------------------------------------------------
    ' 終了
    '------------------------------------------------------
    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        ' The stop flag is set and pending messages are pumped first, so a run in progress can see
        ' the request.
        Form1.EmergencyStop = True
        Application.DoEvents()
        ' During a run, the forms are left for btnExe_Click to close after main returns with
        ' EmergencyStop set.
        If Not flgExeOn Then
            Try
                Form1.Close()
            Catch ex As Exception
            End Try
            Try
                Form3.Close()
            Catch ex As Exception
            End Try
            Try
                Form4.Close()
            Catch ex As Exception
            End Try
            Me.Close()
        End If
    End Sub

    '------------------------------------------------------------
    ' メイン画像　イメージファイル
    '------------------------------------------------------------
    Private Sub ToolStripLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripLabel1.Click
        ' The sub-image menu item is enabled only after a main image loads, because setSubImg
        ' needs the main image's size.
        If getFilePathJpeg0() Then
            setMainImg()
            ToolStripLabel3.Enabled = True
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Loads the main image into this window and into Form3, sizes Form3 to the image, resets the
    ''' origin and limits, and enables running.
    ''' </summary>
    Sub setMainImg()
        Application.DoEvents()
        pbxImgFile0.SizeMode = PictureBoxSizeMode.StretchImage
        ' This Bitmap keeps the file open while it lives. Form3 shows a copy, since Mono paints a
        ' 24-bit JPEG only where a picture box stretches it.
        Dim bmp As New Bitmap(Form1.infoImgFile0.path)
        ' The pixel size is stored for setSubImg's size check and for the sub-image centering
        ' below.
        Form1.infoImgFile0.imgSize = New Size(bmp.Width, bmp.Height)
        ' The bitmaps of an earlier choice are released, and with them its file.
        If pbxImgFile0.Image IsNot Nothing Then pbxImgFile0.Image.Dispose()
        pbxImgFile0.Image = bmp
        ' Form3 has no border, so its size equals the image size, and Form3.Width and Height later
        ' stand for the image's dimensions.
        Form3.FormBorderStyle = FormBorderStyle.None
        If Form3.pbxImgFileOrg.Image IsNot Nothing Then Form3.pbxImgFileOrg.Image.Dispose()
        Form3.pbxImgFileOrg.Image = New Bitmap(bmp)
        ' AutoSize makes the picture box take the image's pixel size, which the labels and limits
        ' below read.
        Form3.pbxImgFileOrg.SizeMode = PictureBoxSizeMode.AutoSize
        Form3.Size = New Size(Form1.infoImgFile0.imgSize.Width, Form1.infoImgFile0.imgSize.Height)
        lblImgSize1.Text = "Size: " & Form3.pbxImgFileOrg.Size.Width & "x" & Form3.pbxImgFileOrg.Size.Height
        lblImgFile1.Text = "ファイル名: " & IO.Path.GetFileName(Form1.infoImgFile0.path)
        Form3.Show()

        ' Setting the origin spinners moves Form1 and Form3 through their handlers; with this
        ' window at (50, 40) the origin becomes (150, 140), and nothing moves if the value is
        ' unchanged.
        nudPosOrgX1.Value = Location.X + 100
        nudPosOrgY1.Value = Location.Y + 100
        ' The caption position is limited to the image area.
        nudPosTelopX.Maximum = Form3.pbxImgFileOrg.Size.Width
        nudPosTelopY.Maximum = Form3.pbxImgFileOrg.Size.Height
        Form3.TopMost = True
        ' Running is allowed only once a main image exists.
        btnExe.Enabled = True

        Dim pos As Point
        ' When a sub image is already shown, it is re-centered on the new main image.
        If Form4.Visible Then
            ' VB's "/" divides as floating point and rounds half to even on assignment; for an
            ' 800-wide main image and a 201-wide sub image, 599 / 2 = 299.5 gives 300.
            pos.X = (Form3.Width - Form1.infoImgFile1.imgSize.Width) / 2
            pos.Y = (Form3.Height - Form1.infoImgFile1.imgSize.Height) / 2
            ' Order matters: NumericUpDown rejects a Value above Maximum, and lowering Maximum
            ' below Value clamps it, so the limit is raised before a larger value, or the value is
            ' set before a smaller limit.
            If nudPosImgX1.Maximum < pos.X Then
                nudPosImgX1.Maximum = Form3.Width - Form1.infoImgFile1.imgSize.Width
                nudPosImgX1.Value = pos.X
            Else
                nudPosImgX1.Value = pos.X
                nudPosImgX1.Maximum = Form3.Width - Form1.infoImgFile1.imgSize.Width
            End If

            If nudPosImgY1.Maximum < pos.Y Then
                nudPosImgY1.Maximum = Form3.Height - Form1.infoImgFile1.imgSize.Height
                nudPosImgY1.Value = pos.Y
            Else
                nudPosImgY1.Value = pos.Y
                nudPosImgY1.Maximum = Form3.Height - Form1.infoImgFile1.imgSize.Height
            End If

        End If


    End Sub


    '------------------------------------------------------------
    ' サブ画像　イメージファイル
    '------------------------------------------------------------
    Private Sub ToolStripLabel3_Click(sender As Object, e As EventArgs) Handles ToolStripLabel3.Click
        If getFilePathJpeg1() Then
            setSubImg()
        End If
    End Sub
    ''' <summary>
    ''' Loads the sub image, makes its near-white background transparent, shows it in Form4 and
    ''' limits its offset spinners; it relies on the main image's size from setMainImg.
    ''' </summary>
    Sub setSubImg()
        ' A single bitmap object serves as the preview here, as the corrected image and as Form4's
        ' background.
        Dim bmp As New Bitmap(Form1.infoImgFile1.path)
        Form1.infoImgFile1.imgSize = New Size(bmp.Width, bmp.Height)
        Form4.Width = Form1.infoImgFile1.imgSize.Width
        Form4.Height = Form1.infoImgFile1.imgSize.Height
        ' The preview gets the same object that hoseiBmp changes next, so the preview shows the
        ' corrected pixels too.
        pbxImgFile1.Image = bmp
        lblImgFileSub.Text = "ファイル名: " & IO.Path.GetFileName(Form1.infoImgFile1.path)
        lblImgSizeSub.Text = "Size: " & Form1.infoImgFile1.imgSize.Width & "x" & Form1.infoImgFile1.imgSize.Height
        ' Correction has to come before MakeTransparent, so near-white pixels are pure white when
        ' white is made transparent.
        hoseiBmp(bmp)

        Dim tran As Color = System.Drawing.Color.White
        ' Pixels exactly equal to white become fully transparent in the bitmap.
        bmp.MakeTransparent(tran)

        Form4.BackgroundImage = bmp
        Form4.BackColor = tran
        ' White is also Form4's background color and transparency key, so those areas of the
        ' window show whatever is behind it.
        Form4.TransparencyKey = tran
        Form4.Show()
        Form4.TopMost = True

        nudPosImgX1.Minimum = 0
        nudPosImgY1.Minimum = 0
        ' The sub image must be smaller than the main image on both axes; otherwise only a message
        ' appears and the offset limits stay unchanged.
        If Form1.infoImgFile0.imgSize.Width <= Form1.infoImgFile1.imgSize.Width Or
            Form1.infoImgFile0.imgSize.Height <= Form1.infoImgFile1.imgSize.Height Then
            MsgBox("メインイメージのサイズより小さいサイズにしてください。")
        Else
            ' With an 800×600 main image and a 200×100 sub image, the offset maximums are 600 and
            ' 500, which keeps the sub image inside the main image.
            nudPosImgX1.Maximum = Form3.Width - Form1.infoImgFile1.imgSize.Width
            nudPosImgY1.Maximum = Form3.Height - Form1.infoImgFile1.imgSize.Height
        End If


    End Sub

    '------------------------------------------------------------
    ' ヘルプ
    '------------------------------------------------------------
    Private Sub ToolStripLabel2_Click(sender As Object, e As EventArgs) Handles ToolStripLabel2.Click
        MsgBox(Form1.infoLicense.softWareName & vbCrLf & "Ver." & Form1.infoLicense.Ver & vbCrLf & Form1.infoLicense.copyLight)
    End Sub


    '------------------------------------------------------------
    ' サブ（移動）
    '------------------------------------------------------------
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        ' The sub image has its own movement settings in exeModeS1, separate from the caption's
        ' exeMode.
        Form1.exeModeS1.nudShiftStep = NumericUpDown1.Value
    End Sub
    ''' <summary>
    ''' The same one-hot pattern as the caption directions, applied to the sub image.
    ''' </summary>
    Private Sub rbtnMoveStop_SubImg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveStop_SubImg.CheckedChanged
        If rbtnMoveStop_SubImg.Checked Then
            Form1.exeModeS1.move.Non = True
            Form1.exeModeS1.move.R2L = False
            Form1.exeModeS1.move.U2D = False
            Form1.exeModeS1.move.D2U = False
            Form1.exeModeS1.move.L2R = False
            Form1.exeModeS1.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveR2L_SubImg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveR2L_SubImg.CheckedChanged
        If rbtnMoveR2L_SubImg.Checked Then
            Form1.exeModeS1.move.Non = False
            Form1.exeModeS1.move.R2L = True
            Form1.exeModeS1.move.U2D = False
            Form1.exeModeS1.move.D2U = False
            Form1.exeModeS1.move.L2R = False
            Form1.exeModeS1.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveU2D_SubImg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveU2D_SubImg.CheckedChanged
        If rbtnMoveU2D_SubImg.Checked Then
            Form1.exeModeS1.move.Non = False
            Form1.exeModeS1.move.R2L = False
            Form1.exeModeS1.move.U2D = True
            Form1.exeModeS1.move.D2U = False
            Form1.exeModeS1.move.L2R = False
            Form1.exeModeS1.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveL2R_SubImg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveL2R_SubImg.CheckedChanged
        If rbtnMoveL2R_SubImg.Checked Then
            Form1.exeModeS1.move.Non = False
            Form1.exeModeS1.move.R2L = False
            Form1.exeModeS1.move.U2D = False
            Form1.exeModeS1.move.D2U = False
            Form1.exeModeS1.move.L2R = True
            Form1.exeModeS1.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveD2U_SubImg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveD2U_SubImg.CheckedChanged
        If rbtnMoveD2U_SubImg.Checked Then
            Form1.exeModeS1.move.Non = False
            Form1.exeModeS1.move.R2L = False
            Form1.exeModeS1.move.U2D = False
            Form1.exeModeS1.move.D2U = True
            Form1.exeModeS1.move.L2R = False
            Form1.exeModeS1.move.Random = False
        End If
    End Sub

    Private Sub rbtnMoveRandom_SubImg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnMoveRandom_SubImg.CheckedChanged
        If rbtnMoveRandom_SubImg.Checked Then
            Form1.exeModeS1.move.Non = False
            Form1.exeModeS1.move.R2L = False
            Form1.exeModeS1.move.U2D = False
            Form1.exeModeS1.move.D2U = False
            Form1.exeModeS1.move.L2R = False
            Form1.exeModeS1.move.Random = True
        End If
    End Sub

    Private Sub pbxImgFile1_Click(sender As Object, e As EventArgs) Handles pbxImgFile1.Click
        Form4.TopMost = True
    End Sub

    ''' <summary>
    ''' The Front and Back handlers both fire on a switch and write the same result, so the main and
    ''' sub front flags are always opposite whichever handler runs last.
    ''' </summary>
    Private Sub rbtnSubImg_Front_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnSubImg_Front.CheckedChanged
        Form1.infoImgFile0.front = Not rbtnSubImg_Front.Checked
        Form1.infoImgFile1.front = rbtnSubImg_Front.Checked
    End Sub

    Private Sub rbtnSubImg_Back_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnSubImg_Back.CheckedChanged
        Form1.infoImgFile0.front = rbtnSubImg_Back.Checked
        Form1.infoImgFile1.front = Not rbtnSubImg_Back.Checked
    End Sub

    ''' <summary>
    ''' These two spinners store their limits for the main image; hoseiBmp reads only infoImgFile1's
    ''' values.
    ''' </summary>
    Private Sub nudHosei0_th_ValueChanged(sender As Object, e As EventArgs) Handles nudHosei0_th.ValueChanged
        Form1.infoImgFile0.th = nudHosei0_th.Value
    End Sub

    Private Sub nudHosei0_Delta_ValueChanged(sender As Object, e As EventArgs) Handles nudHosei0_Delta.ValueChanged
        Form1.infoImgFile0.delta = nudHosei0_Delta.Value
    End Sub

    ''' <summary>
    ''' Sets the brightness floor that hoseiBmp uses for the sub image.
    ''' </summary>
    Private Sub nudHosei1_Th_ValueChanged(sender As Object, e As EventArgs) Handles nudHosei1_Th.ValueChanged
        Form1.infoImgFile1.th = nudHosei1_Th.Value
    End Sub

    Private Sub nudHosei1_Delta_ValueChanged(sender As Object, e As EventArgs) Handles nudHosei1_Delta.ValueChanged
        Form1.infoImgFile1.delta = nudHosei1_Delta.Value
    End Sub
    ''' <summary>
    ''' A placeholder background for Form4 until setSubImg supplies the real one.
    ''' </summary>
    Dim bmap As Bitmap
    ''' <summary>
    ''' After the designer's InitializeComponent, gives Form4 a blank 200×300 background before any
    ''' sub image is chosen.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        bmap = New Bitmap(200, 300)
        Form4.BackgroundImage = bmap
    End Sub

    Private Sub ToolStripLabel5_Click(sender As Object, e As EventArgs) Handles ToolStripLabel5.Click
        ' The settings file is looked up in the current working directory, which is not
        ' necessarily the program's folder.
        Dim confPath As String = System.IO.Directory.GetCurrentDirectory() & "\tmd.cnf"
        Dim str As String
        Dim strOld As String
        Dim strHosei As String


        strOld = Text
        ' The string is expanded into settings only when the read reports success.
        If Form1.loadConf_Encry(confPath, str) Then
            Form1.loadConf_expand(str)
            strHosei = "                           設定読み出し完了"
        Else
            strHosei = "                           設定読み出し失敗"
        End If
        Text = strOld & strHosei
        ' The result is appended to the title for 600 ms and the old title is then restored; the
        ' leading spaces push the message to the right.
        Form1.WaitMsec(600)
        Text = strOld
    End Sub

    Private Sub ToolStripLabel4_Click(sender As Object, e As EventArgs) Handles ToolStripLabel4.Click
        Dim confPath As String = System.IO.Directory.GetCurrentDirectory() & "\tmd.cnf"
        Dim str As String
        Dim strOld As String
        Dim strHosei As String


        strOld = Text
        ' The settings are serialized to a string first and then written to the same file that
        ' ToolStripLabel5 reads.
        Form1.saveConf_MakeStr(str)
        If Form1.saveConf_Encry(confPath, str) Then
            strHosei = "                           設定保存完了"
        Else
            strHosei = "                           設定保存失敗"
        End If
        Text = strOld & strHosei
        Form1.WaitMsec(600)
        Text = strOld
    End Sub

End Class
