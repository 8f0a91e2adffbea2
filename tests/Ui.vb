Imports System.IO
Imports System.Reflection
Imports Forms = ToolDecorator.My.MyProject.MyForms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own default instances (My.Forms) on the test thread.
''' </summary>
Friend Module Ui
    Friend ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "tooldecorator-" & Guid.NewGuid().ToString("N"))).FullName

    Friend ReadOnly Property App As Forms
        Get
            Return Global.ToolDecorator.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Drops every default instance and starts afresh from Form1, as the program does.</summary>
    Friend Function Start() As Forms
        Directory.SetCurrentDirectory(Folder)
        App.Form1 = Nothing
        App.Form2 = Nothing
        App.Form3 = Nothing
        App.Form4 = Nothing
        App.Form1.Show()
        Pump(50)
        Return App
    End Function

    ''' <summary>Start with a main image of w x h, as choosing the file does.</summary>
    Friend Function WithMain(w As Integer, h As Integer) As Forms
        Start()
        App.Form1.infoImgFile0.path = Jpeg("main.jpg", w, h, Color.Blue)
        App.Form2.setMainImg()
        Return App
    End Function

    ''' <summary>Adds a sub image of w x h, as choosing the file does.</summary>
    Friend Function WithSub(w As Integer, h As Integer) As Forms
        App.Form1.infoImgFile1.path = Jpeg("sub.jpg", w, h, Color.Green)
        App.Form2.setSubImg()
        Return App
    End Function

    ''' <summary>A JPEG filled with fill whose centre quarter is near-white (245, 250, 240).</summary>
    Friend Function Jpeg(name As String, w As Integer, h As Integer, fill As Color) As String
        Dim file = Path.Combine(Folder, name)
        Using bmp As New Bitmap(w, h), g = Graphics.FromImage(bmp), near As New SolidBrush(Color.FromArgb(245, 250, 240))
            g.Clear(fill)
            g.FillRectangle(near, w \ 4, h \ 4, w \ 2, h \ 2)
            bmp.Save(file, Imaging.ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    ''' <summary>Main 80x60 and sub 20x10, caption at the origin and step 10, ready to run.</summary>
    Friend Function Ready() As Forms
        WithMain(80, 60)
        WithSub(20, 10)
        App.Form2.nudShiftStep.Value = 10
        App.Form2.nudPosTelopX.Value = 0
        App.Form2.nudPosTelopY.Value = 0
        Return App
    End Function

    ''' <summary>Raises an event on target through its own On* method, as input does.</summary>
    Friend Sub Raise(target As Control, name As String, args As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    ''' <summary>Presses the left button at (x0, y0) on form and moves it to (x1, y1).</summary>
    Friend Sub Drag(form As Form, x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer)
        Raise(form, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x0, y0, 0))
        Raise(form, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x1, y1, 0))
    End Sub

    Friend Sub Pump(ms As Integer)
        Dim until = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Runs action while a timer records probe every 20 ms. After stopAfterMs another thread raises
    ''' EmergencyStop, and 5 s later it also leaves non-stop mode, so any run returns.
    ''' </summary>
    Friend Function Watch(Of T)(probe As Func(Of T), action As Action, Optional stopAfterMs As Integer = 15000) As List(Of T)
        Dim seen As New List(Of T)
        Dim form1 = App.Form1
        Using tick As New Timer With {.Interval = 20},
              guard As New Threading.Timer(Sub(state) form1.EmergencyStop = True, Nothing, stopAfterMs, -1),
              rescue As New Threading.Timer(Sub(state) form1.exeMode.modeNonStop = False, Nothing, stopAfterMs + 5000, -1)
            AddHandler tick.Tick, Sub() seen.Add(probe())
            tick.Start()
            action()
        End Using
        Return seen
    End Function
End Module
