Imports System.IO

''' <summary>One test for each job in JOBS.md, through the program's default instances.</summary>
Public Class JobTests

    <Fact>
    Public Sub StartOpensTheSettingsWindowWithItsLists()
        ' Start clears all four default instances and shows a fresh Form1, and Form2 is expected
        ' to be open as the settings window once Form1 has loaded.
        Dim f = Start()
        Assert.Equal("設定", f.Form1.Text)
        Assert.True(f.Form2.Visible)
        Assert.Equal("MonitorDecorator  Ver.0.1", f.Form2.Text)
        ' The expected font list is every installed family that offers a regular style, in the
        ' collection's own order, so the list box must neither sort, drop nor add entries.
        Dim regular = New Drawing.Text.InstalledFontCollection().Families.Where(Function(ff) ff.IsStyleAvailable(FontStyle.Regular)).Select(Function(ff) ff.Name)
        Assert.Equal(regular, f.Form2.lbxFont.Items.Cast(Of String)())
        Assert.Equal(101, f.Form2.lbxFont.SelectedIndex)
        ' Style entries carry padding, so they are trimmed before comparison, and the first
        ' entry's spelling is checked exactly as the list holds it.
        Assert.Equal({"Nomal", "Bold", "Italic", "BoldItalic"}, f.Form2.lbxStyle.Items.Cast(Of String)().Select(Function(s) s.Trim()))
        Assert.Equal(52, f.Form2.lbxFontColor.SelectedIndex)
        Assert.Equal("GReen", f.Form2.lbxFontColor.SelectedItem)
        ' The caption keeps its designer place (scaled to the font) as its default position.
        Dim posTelop = f.Form1.infoString.posTelop
        ' Spinner values are Decimal and convert to the Integer coordinates of Point, so at start
        ' the telop spinners, the stored position and the overlay caption's location must all
        ' agree.
        Assert.Equal(New Point(f.Form2.nudPosTelopX.Value, f.Form2.nudPosTelopY.Value), posTelop)
        Assert.Equal(posTelop, f.Form1.lblTelop.Location)
        Assert.True(posTelop.Y > 0)
    End Sub

    <Fact>
    Public Sub ChoosingTheMainImageShowsItsPreview()
        ' WithMain writes a 120x90 JPEG, stores its path in infoImgFile0 and calls setMainImg, the
        ' same path that choosing the file takes.
        Dim f = WithMain(120, 90)
        Assert.NotNull(f.Form2.pbxImgFile0.Image)
        Assert.Equal("ファイル名: main.jpg", f.Form2.lblImgFile1.Text)
        Assert.Equal("Size: 120x90", f.Form2.lblImgSize1.Text)
        Assert.True(f.Form3.Visible)
        ' The preview window takes the main image's pixel size, and the telop spinners are capped
        ' at that size so the caption origin cannot leave the image.
        Assert.Equal(New Size(120, 90), f.Form3.Size)
        Assert.True(f.Form2.btnExe.Enabled)
        Assert.Equal(120D, f.Form2.nudPosTelopX.Maximum)
        Assert.Equal(90D, f.Form2.nudPosTelopY.Maximum)
    End Sub

    <Fact>
    Public Sub ChoosingTheSubImageKeysOutNearWhiteAndShowsForm4()
        Dim f = WithMain(200, 150)
        WithSub(96, 64)
        Assert.Equal("ファイル名: sub.jpg", f.Form2.lblImgFileSub.Text)
        Assert.Equal("Size: 96x64", f.Form2.lblImgSizeSub.Text)
        Assert.True(f.Form4.Visible)
        Assert.Equal(New Size(96, 64), f.Form4.Size)
        ' Sub-image spinners are capped at main size minus sub size, here 200-96=104 and
        ' 150-64=86, so the whole sub image stays inside the main one.
        Assert.Equal(104D, f.Form2.nudPosImgX1.Maximum)
        Assert.Equal(86D, f.Form2.nudPosImgY1.Maximum)
        ' The near-white centre is whitened, then keyed out (Mono's MakeTransparent leaves a JPEG's
        ' white opaque, so the white itself is checked); the green border stays.
        Dim shown = DirectCast(f.Form4.BackgroundImage, Bitmap)
        ' The test JPEG's centre quarter is near-white (245, 250, 240), and after setSubImg that
        ' area must be either fully transparent or exactly white.
        Dim centre = shown.GetPixel(48, 32)
        Assert.True(centre.A = 0 OrElse centre.ToArgb() = Color.White.ToArgb(), centre.ToString())
        Assert.Equal(Color.White, f.Form4.TransparencyKey)
        ' Pixel (3, 3) lies in the green fill; JPEG compression shifts colours slightly, so only a
        ' rough green test is made.
        Dim border = shown.GetPixel(3, 3)
        Assert.True(border.R < 50 AndAlso border.G > 100, border.ToString())
    End Sub

    <Fact>
    Public Sub TelopLookFollowsTheSettings()
        Dim f = Start()
        ' Each control change is copied at once into Form1.infoString and onto Form3's caption,
        ' with no separate apply step.
        f.Form2.tbxString1.Text = "Hello"
        f.Form2.nudFontSize.Value = 20
        f.Form2.lbxStyle.SelectedIndex = 1
        f.Form2.lbxFont.SelectedIndex = 3
        f.Form2.lbxFontColor.SelectedIndex = 2
        With f.Form1.infoString
            Assert.Equal("Hello", .str)
            Assert.Equal(20, .fontSize)
            Assert.Equal(1, .fontStyle)
            Assert.Equal(3, .fontNo)
            Assert.Equal(2, .fontCol_No)
        End With
        Dim caption = f.Form3.lblTelop
        Assert.Equal("Hello", caption.Text)
        ' fontNo is an index into Form1.listFont, so the caption's font name is looked up through
        ' that same list.
        Assert.Equal(f.Form1.listFont(3), caption.Font.Name)
        Assert.Equal(20.0F, caption.Font.Size)
        Assert.True(caption.Font.Bold)
        ' Colour index 2 must give (0, 255, 255), and Form2's colour sample label shows the same
        ' colour as the caption.
        Dim aqua = Color.FromArgb(0, 255, 255).ToArgb()
        Assert.Equal(aqua, caption.ForeColor.ToArgb())
        Assert.Equal(aqua, f.Form2.lblFontColor.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub PositionSpinnersMoveTheWindowsAndCaptions()
        Dim f = WithMain(200, 150)
        WithSub(60, 40)
        f.Form2.nudPosOrgX1.Value = 30
        f.Form2.nudPosOrgY1.Value = 40
        f.Form2.nudPosTelopX.Value = 10
        f.Form2.nudPosTelopY.Value = 20
        f.Form2.nudPosImgX1.Value = 5
        f.Form2.nudPosImgY1.Value = 6
        Assert.Equal(New Point(30, 40), f.Form1.Location)
        Assert.Equal(New Point(30, 40), f.Form3.Location)
        Assert.Equal(New Point(10, 20), f.Form1.lblTelop.Location)
        Assert.Equal(New Point(10, 20), f.Form3.lblTelop.Location)
        ' Form4 sits at origin plus sub-image offset: (30+5, 40+6) = (35, 46).
        Assert.Equal(New Point(35, 46), f.Form4.Location)
    End Sub

    <Fact>
    Public Sub DraggingThePreviewMovesTheOriginSpinners()
        Dim f = WithMain(200, 150)
        f.Form2.nudPosOrgX1.Value = 100
        f.Form2.nudPosOrgY1.Value = 100
        ' Dragging from (10, 10) to (60, 40) moves by (50, 30), so the origin spinners go from
        ' (100, 100) to (150, 130) and the preview follows them.
        Drag(f.Form3, 10, 10, 60, 40)
        Assert.Equal(150D, f.Form2.nudPosOrgX1.Value)
        Assert.Equal(130D, f.Form2.nudPosOrgY1.Value)
        Assert.Equal(New Point(150, 130), f.Form3.Location)
    End Sub

    <Fact>
    Public Sub RunMovesTheCaptionOverTheOverlayUntilTheLoopCount()
        Dim f = Ready()
        ' Watch samples the caption's Left every 20 ms while the click runs; the click returns
        ' only after the run has ended, so the samples span the whole run.
        Dim xs = Watch(Function() f.Form1.lblTelop.Left, Sub() f.Form2.btnExe.PerformClick())
        Assert.Equal(FormBorderStyle.None, f.Form1.FormBorderStyle)
        ' During a run the overlay is borderless, sized to the 80x60 main image that Ready set,
        ' and keyed on white.
        Assert.Equal(New Size(80, 60), f.Form1.Size)
        Assert.Equal(Color.White, f.Form1.TransparencyKey)
        Assert.NotNull(f.Form1.BackgroundImage)
        Assert.Contains(xs, Function(x) x < 0)
        ' loopNum is counted down during the run and left at -1 once the loops are used up;
        ' EmergencyStop staying False shows the run ended by itself, not through Watch's guard
        ' timer.
        Assert.Equal(-1, f.Form1.exeMode.loopNum)
        Assert.False(f.Form1.EmergencyStop)
        ' With the main image gone, the next run takes img\img.jpg from the working folder.
        File.Delete(f.Form1.infoImgFile0.path)
        Directory.CreateDirectory(Path.Combine(Folder, "img"))
        Jpeg(Path.Combine("img", "img.jpg"), 40, 30, Color.Red)
        ' The probe returns 0 because only the final background size is checked.
        Watch(Function() 0, Sub() f.Form2.btnExe.PerformClick())
        Assert.Equal(New Size(40, 30), f.Form1.BackgroundImage.Size)
    End Sub

    <Fact>
    Public Sub CorrectionSpinnersSetTheThresholdsThatAreSaved()
        Dim f = Start()
        ' saveConf_MakeStr fills its ByRef argument with one key,value line per setting, each
        ' ending in CRLF, so the four threshold spinners show up as infoImgFile0 and infoImgFile1
        ' entries.
        f.Form2.nudHosei0_th.Value = 240
        f.Form2.nudHosei0_Delta.Value = 11
        f.Form2.nudHosei1_Th.Value = 250
        f.Form2.nudHosei1_Delta.Value = 12
        Dim text As String = Nothing
        f.Form1.saveConf_MakeStr(text)
        Assert.Contains("infoImgFile0.th,240" & vbCrLf, text)
        Assert.Contains("infoImgFile0.delta,11" & vbCrLf, text)
        Assert.Contains("infoImgFile1.th,250" & vbCrLf, text)
        Assert.Contains("infoImgFile1.delta,12" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub SaveWritesTheEncryptedFileAndFlagsTheTitle()
        Dim f = Start()
        f.Form2.tbxString1.Text = "saved"
        ' The file is deleted first so the read below can only see what this save wrote.
        Dim file = Path.Combine(Folder, "tmd.cnf")
        IO.File.Delete(file)
        ' Saving appends a completion message to Form2's title for a moment and then restores the
        ' plain title; the 20 ms samples catch the message.
        Dim titles = Watch(Function() f.Form2.Text, Sub() f.Form2.ToolStripLabel4.PerformClick())
        Assert.Contains(titles, Function(t) t.EndsWith("設定保存完了"))
        Assert.Equal("MonitorDecorator  Ver.0.1", f.Form2.Text)
        ' The caption text must not appear in the file as written, while loadConf_Encry returns
        ' True and hands back the key,value text.
        Assert.DoesNotContain("saved", IO.File.ReadAllText(file))
        Dim plain As String = Nothing
        Assert.True(f.Form1.loadConf_Encry(file, plain))
        Assert.Contains("infoString.str,saved" & vbCrLf, plain)
    End Sub

    <Fact>
    Public Sub LoadBringsBackTheSavedSettings()
        Dim f = WithMain(200, 150)
        WithSub(60, 40)
        With f.Form2
            .nudPosOrgX1.Value = 30
            .nudPosOrgY1.Value = 40
            .nudPosTelopX.Value = 11
            .nudPosTelopY.Value = 22
            .nudPosImgX1.Value = 5
            .nudPosImgY1.Value = 6
            ' A comma in the caption text checks that everything after the key's comma is kept as
            ' the value.
            .tbxString1.Text = "kept, with a comma"
            .lbxStyle.SelectedIndex = 2
            .nudHosei1_Th.Value = 245
            .rbtnMoveU2D.Checked = True
            .rbtnMoveL2R_SubImg.Checked = True
            .rbtnLoopTime.Checked = True
            .nudTimeSec.Value = 7
            .rbtnSubImg_Back.Checked = True
            .ToolStripLabel4.PerformClick()
        End With
        ' A new start, as after ending the program: Form4 is shown for the first time by the load.
        Start()
        With f.Form2
            Dim titles = Watch(Function() .Text, Sub() .ToolStripLabel5.PerformClick())
            Assert.Contains(titles, Function(t) t.EndsWith("設定読み出し完了"))
        End With
        With f.Form1
            Assert.Equal(New Point(30, 40), .infoImgFile0.pos)
            Assert.Equal(New Point(11, 22), .infoString.posTelop)
            Assert.Equal(New Point(5, 6), .infoImgFile1.pos)
            Assert.Equal("kept, with a comma", .infoString.str)
            Assert.Equal(2, .infoString.fontStyle)
            Assert.Equal(245, .infoImgFile1.th)
            Assert.True(.exeMode.move.U2D)
            ' The stored flags show U2D set and R2L cleared, while the sub-image direction is kept
            ' apart in exeModeS1.
            Assert.False(.exeMode.move.R2L)
            Assert.True(.exeModeS1.move.L2R)
            Assert.True(.exeMode.modeTime)
            Assert.False(.exeMode.modeLoop)
            Assert.Equal(7, .exeMode.TimeSec)
            Assert.False(.infoImgFile1.front)
        End With
        With f.Form2
            Assert.Equal(30D, .nudPosOrgX1.Value)
            Assert.Equal(40D, .nudPosOrgY1.Value)
            Assert.Equal(22D, .nudPosTelopY.Value)
            Assert.Equal("kept, with a comma", .tbxString1.Text)
            Assert.True(.rbtnMoveU2D.Checked)
            Assert.True(.rbtnLoopTime.Checked)
            Assert.True(.rbtnSubImg_Back.Checked)
        End With
        ' The load also places Form3's caption and Form4 from the restored values: Form4 again at
        ' (30+5, 40+6).
        Assert.Equal(New Point(11, 22), f.Form3.lblTelop.Location)
        Assert.Equal(New Point(35, 46), f.Form4.Location)
    End Sub

    <Fact>
    Public Sub HelpNamesTheProgramItsVersionAndContact()
        Dim f = Start()
        Assert.Equal("MonitorDecorator", f.Form1.infoLicense.softWareName)
        Assert.Equal("0.1", f.Form1.infoLicense.Ver)
        Assert.Equal("contact@mail.example", f.Form1.infoLicense.copyLight)
    End Sub

    <Fact>
    Public Sub EndClosesEveryWindowWhenNoRunIsGoing()
        Dim f = WithMain(100, 80)
        WithSub(20, 10)
        Dim windows As Form() = {f.Form1, f.Form2, f.Form3, f.Form4}
        f.Form2.btnEnd.PerformClick()
        ' With no run going, the end button disposes all four windows.
        Assert.All(windows, Sub(w) Assert.True(w.IsDisposed))
    End Sub

    <Fact>
    Public Sub SettingsButtonRereadsTheScreenAndShowsForm2()
        Dim f = Start()
        f.Form2.Hide()
        ' width is zeroed first, so a matching screen width afterwards can only come from the
        ' settings button rereading the display.
        f.Form1.infoDisplay.width = 0
        f.Form1.btnStting.PerformClick()
        Assert.True(f.Form2.Visible)
        Assert.Equal(Screen.FromControl(f.Form1).Bounds.Width, CInt(f.Form1.infoDisplay.width))
    End Sub
End Class
