Imports System.IO
Imports ToolDecorator

''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests

    <Fact>
    Public Sub HoseiBmpWhitensNearWhiteNearGreyPixelsByTheSubImageThresholds()
        Dim f = Start()
        ' The main-image threshold is raised to 255 so that any whitening below comes from the
        ' sub-image thresholds, th 235 and delta 10.
        f.Form2.nudHosei0_th.Value = 255
        f.Form2.nudHosei1_Th.Value = 235
        f.Form2.nudHosei1_Delta.Value = 10
        Dim pixels = {Color.FromArgb(240, 245, 248), Color.FromArgb(235, 245, 240), Color.FromArgb(240, 250, 245),
                      Color.FromArgb(245, 240, 250), Color.FromArgb(250, 245, 240)}
        Dim bmp As New Bitmap(pixels.Length, 1)
        For i = 0 To pixels.Length - 1
            bmp.SetPixel(i, 0, pixels(i))
        Next
        ' Pixel 0 (240, 245, 248) has R above 235 and channel gaps of 5, 3 and 8, all under 10, so
        ' it turns white; pixel 1 has R equal to 235, and pixels 2 to 4 each have one gap of
        ' exactly 10 (pixel 2's R-G is -10), so both limits are strict and gaps are compared by
        ' size.
        f.Form2.hoseiBmp(bmp)
        ' Only the first turns white: the others have R at th, or R-G, B-G or R-B at delta.
        Dim white = Color.White.ToArgb()
        Assert.Equal({white, pixels(1).ToArgb(), pixels(2).ToArgb(), pixels(3).ToArgb(), pixels(4).ToArgb()},
                     Enumerable.Range(0, pixels.Length).Select(Function(i) bmp.GetPixel(i, 0).ToArgb()))
    End Sub

    <Fact>
    Public Sub SettingsTextNeedsItsPasswordAndKnownKeys()
        Dim f = Start()
        ' EncryptString and DecryptString are Shared and pair on a password; a wrong password and
        ' text that is not Base64 both yield an empty string rather than an exception.
        Dim sealedText = Form1.EncryptString("infoString.str,x", "right")
        Assert.Equal("infoString.str,x", Form1.DecryptString(sealedText, "right"))
        Assert.Equal("", Form1.DecryptString(sealedText, "wrong"))
        Assert.Equal("", Form1.DecryptString("not base64!", "right"))
        f.Form2.tbxString1.Text = "before"
        ' Unknown keys and a blank line are passed over without error, and the known value stays
        ' as it was in both infoString and the text box.
        f.Form1.loadConf_expand("telop.str,after" & vbCrLf & vbCrLf & "infoStrings.str,after")
        Assert.Equal("before", f.Form1.infoString.str)
        Assert.Equal("before", f.Form2.tbxString1.Text)
    End Sub

    <Fact>
    Public Sub LoadWithoutASettingsFileSaysItFailed()
        Dim f = Start()
        File.Delete(Path.Combine(Folder, "tmd.cnf"))
        Dim titles = Watch(Function() f.Form2.Text, Sub() f.Form2.ToolStripLabel5.PerformClick())
        Assert.Contains(titles, Function(t) t.EndsWith("設定読み出し失敗"))
    End Sub

    <Fact>
    Public Sub SaveAfterALoopRunKeepsTheLoopCountSetBeforeIt()
        Dim f = Ready()
        ' The run counts exeMode.loopNum down to -1, yet the reloaded spinner must still read 6,
        ' so the saved value is the one set before the run.
        f.Form2.nudLoopNum.Value = 6
        Watch(Function() 0, Sub() f.Form2.btnExe.PerformClick())
        f.Form2.ToolStripLabel4.PerformClick()
        Dim titles = Watch(Function() f.Form2.Text, Sub() f.Form2.ToolStripLabel5.PerformClick())
        Assert.Contains(titles, Function(t) t.EndsWith("設定読み出し完了"))
        Assert.Equal(6D, f.Form2.nudLoopNum.Value)
    End Sub

    <Fact>
    Public Sub LoopModeEndsAfterLoopNumPlusOneWraps()
        Dim f = Ready()
        ' main_SetUp prepares the run without starting it, so loopNum can be set directly before
        ' main is called.
        f.Form1.main_SetUp()
        f.Form1.exeMode.loopNum = 1
        Dim xs = Watch(Function() f.Form1.lblTelop.Left, Sub() f.Form1.main())
        Assert.Equal(-1, f.Form1.exeMode.loopNum)
        Assert.False(f.Form1.EmergencyStop)
        ' Each wrap sends the caption back to its start, so rising Left values count wraps;
        ' loopNum 1 gives 2 of them before loopNum reaches -1.
        Assert.Equal(2, Enumerable.Range(1, xs.Count - 1).Count(Function(i) xs(i) > xs(i - 1)))
    End Sub

    <Fact>
    Public Sub TimeModeEndsOnceTimeSecHasPassed()
        Dim f = Ready()
        f.Form2.rbtnLoopTime.Checked = True
        ' Stop mode keeps the caption still, so only the elapsed time can end the run, and TimeSec
        ' 1 must end it after at least one second.
        f.Form2.rbtnMoveStop.Checked = True
        f.Form1.main_SetUp()
        f.Form1.exeMode.TimeSec = 1
        Dim started = Now
        Watch(Function() 0, Sub() f.Form1.main())
        Assert.InRange((Now - started).TotalSeconds, 1, 4)
        Assert.False(f.Form1.EmergencyStop)
    End Sub

    <Theory>
    <InlineData("rbtnMoveR2L", -1, 0)>
    <InlineData("rbtnMoveL2R", 1, 0)>
    <InlineData("rbtnMoveU2D", 0, 1)>
    <InlineData("rbtnMoveD2U", 0, -1)>
    Public Sub EachDirectionMovesTheCaptionAndWrapsItToItsStart(radio As String, dx As Integer, dy As Integer)
        Dim f = Ready()
        ' Controls.Find with True also searches nested containers.
        DirectCast(f.Form2.Controls.Find(radio, True)(0), RadioButton).Checked = True
        f.Form2.nudPosTelopX.Value = 30
        f.Form2.nudPosTelopY.Value = 20
        f.Form1.main_SetUp()
        f.Form1.exeMode.loopNum = 0
        Dim start = f.Form1.lblTelop.Location
        Dim seen = Watch(Function() f.Form1.lblTelop.Location, Sub() f.Form1.main())
        ' At least one sample must lie off the start in the expected direction, and the run must
        ' end with the caption back at its start.
        Assert.Contains(seen, Function(p) Math.Sign(p.X - start.X) = dx AndAlso Math.Sign(p.Y - start.Y) = dy)
        Assert.Equal(start, f.Form1.lblTelop.Location)
        Assert.Equal(-1, f.Form1.exeMode.loopNum)
    End Sub

    <Fact>
    Public Sub RandomJumpsLandTheWholeCaptionInsideTheOverlay()
        Dim f = Ready()
        f.Form2.rbtnMoveRandom.Checked = True
        f.Form1.main_SetUp()
        f.Form1.exeMode.loopNum = 3
        Dim caption = f.Form1.lblTelop
        Dim seen = Watch(Function() caption.Location, Sub() f.Form1.main())
        ' The final location is added because the last 20 ms tick may come before the last jump.
        seen.Add(caption.Location)
        Assert.Equal(-1, f.Form1.exeMode.loopNum)
        Assert.All(seen, Sub(p)
                             ' Each position keeps the whole caption inside the overlay: X from 0
                             ' to Width minus caption width, Y likewise with heights.
                             Assert.InRange(p.X, 0, f.Form1.Width - caption.Width)
                             Assert.InRange(p.Y, 0, f.Form1.Height - caption.Height)
                         End Sub)
    End Sub

    <Theory>
    <InlineData("rbtnMoveR2L_SubImg", 0, 20)>
    <InlineData("rbtnMoveL2R_SubImg", 60, 20)>
    <InlineData("rbtnMoveU2D_SubImg", 20, 50)>
    <InlineData("rbtnMoveD2U_SubImg", 20, 0)>
    Public Sub SubImageRunsToTheEdgeAndBackToItsStart(radio As String, edgeX As Integer, edgeY As Integer)
        Dim f = Ready()
        DirectCast(f.Form2.Controls.Find(radio, True)(0), RadioButton).Checked = True
        f.Form2.NumericUpDown1.Value = 10
        f.Form2.nudPosImgX1.Value = 20
        f.Form2.nudPosImgY1.Value = 20
        f.Form2.nudPosTelopX.Value = 80
        f.Form1.main_SetUp()
        f.Form1.exeMode.loopNum = 0
        Dim seen = Watch(Function() f.Form1.infoImgFile1.pos, Sub() f.Form1.main())
        ' With a 20x10 sub image in Ready's 80x60 overlay the edges are x 0 or 80-20=60 and y 0 or
        ' 60-10=50; the sub image must reach its edge after the start and then come back to (20,
        ' 20).
        Dim edge = seen.IndexOf(New Point(edgeX, edgeY))
        Assert.True(edge > 0, String.Join(" ", seen))
        Assert.Contains(New Point(20, 20), seen.Skip(edge))
        ' Form4's location is the sub-image offset plus the main origin when the run ends.
        Assert.Equal(f.Form1.infoImgFile1.pos + New Size(f.Form1.infoImgFile0.pos), f.Form4.Location)
    End Sub

    <Fact>
    Public Sub DragClampsTheOriginSpinnersToTheScreen()
        Dim f = WithMain(200, 150)
        ' Dragging far off screen clamps the origin spinners to 0 at the low end and to
        ' infoDisplay's width and height at the high end.
        Drag(f.Form3, 10, 10, -5000, -5000)
        Assert.Equal(0D, f.Form2.nudPosOrgX1.Value)
        Assert.Equal(0D, f.Form2.nudPosOrgY1.Value)
        Drag(f.Form3, 10, 10, 9000, 9000)
        Assert.Equal(CDec(f.Form1.infoDisplay.width), f.Form2.nudPosOrgX1.Value)
        Assert.Equal(CDec(f.Form1.infoDisplay.height), f.Form2.nudPosOrgY1.Value)
    End Sub

    <Fact>
    Public Sub FrontBackSettingOrdersTheOverlayAndTheSubImage()
        Dim f = Ready()
        f.Form2.rbtnSubImg_Back.Checked = True
        ' setFrontBack keeps the overlay TopMost in both cases and gives Form4 TopMost only for
        ' the front choice.
        f.Form1.setFrontBack()
        Assert.True(f.Form1.TopMost)
        Assert.False(f.Form4.TopMost)
        f.Form2.rbtnSubImg_Front.Checked = True
        f.Form1.setFrontBack()
        Assert.True(f.Form1.TopMost)
        Assert.True(f.Form4.TopMost)
    End Sub

    <Fact>
    Public Sub EndDuringANonStopRunEndsTheLoopAndClosesTheOverlay()
        Dim f = Ready()
        f.Form2.rbtnNonStop.Checked = True
        ' In non-stop mode the end button must still break the loop: stopped from 300 ms on, the
        ' run must finish within 3 s with all three windows closed.
        Assert.InRange(RunFromExeUntil(Sub() f.Form2.btnEnd.PerformClick()), 0.3, 3)
    End Sub

    <Fact>
    Public Sub EscapeInTheHiddenTextBoxDuringARunClosesEverything()
        Dim f = Ready()
        Dim tbx = f.Form1.tbx
        Assert.InRange(RunFromExeUntil(Sub() Raise(tbx, "OnKeyDown", New KeyEventArgs(Keys.Escape))), 0.3, 1.5)
    End Sub

    ''' <summary>
    ''' Presses 実行, calls stopIt from 300 ms into the run, checks that the overlay, the preview and
    ''' the sub image are closed afterwards, and returns the seconds the run took.
    ''' </summary>
    Private Shared Function RunFromExeUntil(stopIt As Action) As Double
        Dim f = App
        Dim windows As Form() = {f.Form1, f.Form3, f.Form4}
        Dim started = Now
        Watch(Function()
                  ' The probe calls stopIt on each tick after 300 ms while flgExeOn is set and the
                  ' overlay is open, so stopIt may run more than once before the windows close.
                  If (Now - started).TotalMilliseconds > 300 AndAlso f.Form2.flgExeOn AndAlso Not f.Form1.IsDisposed Then stopIt()
                  Return 0
              End Function, Sub() f.Form2.btnExe.PerformClick())
        Assert.All(windows, Sub(w) Assert.True(w.IsDisposed))
        Return (Now - started).TotalSeconds
    End Function

    <Fact>
    Public Sub EscapeOutsideARunClosesEverything()
        Dim f = Start()
        Dim windows As Form() = {f.Form1, f.Form2}
        ' Outside a run, Escape goes through the preview-key event and disposes Form1 and Form2.
        Raise(f.Form1.tbx, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Escape))
        Assert.All(windows, Sub(w) Assert.True(w.IsDisposed))
    End Sub

    <Fact>
    Public Sub ClosingTheOverlayClosesThePreviewAndTheSubImage()
        Dim f = WithMain(100, 80)
        WithSub(20, 10)
        Dim windows As Form() = {f.Form1, f.Form3, f.Form4}
        ' Closing the overlay alone also disposes Form3 and Form4.
        f.Form1.Close()
        Assert.All(windows, Sub(w) Assert.True(w.IsDisposed))
    End Sub

    <Fact>
    Public Sub Timer1ClosesTheWindowsOnceEmergencyStopIsRaised()
        Dim f = Start()
        Dim windows As Form() = {f.Form1, f.Form2}
        f.Form1.EmergencyStop = True
        ' Pump runs the message loop for 1.3 s so Timer1 can see EmergencyStop and close the
        ' windows.
        Pump(1300)
        Assert.All(windows, Sub(w) Assert.True(w.IsDisposed))
    End Sub
End Class
