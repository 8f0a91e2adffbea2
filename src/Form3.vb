''' <summary>
''' A preview window that shows the telop text at the main window's label position and can be
''' dragged with the left mouse button. On load it copies the label position from Form1 and the text
''' from Form2. setTelopFont rebuilds the label font from Form1's font settings. While dragging, the
''' window moves and its position, clamped to the display size, is written into Form2's X and Y
''' spinners. MouseDown must record the press point before MouseMove can use it.
''' </summary>
Public Class Form3
    Private mousePoint As Point      'マウスのクリック位置

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "設定用　仮表示"

        Me.lblTelop.Location = New Point(Form1.lblTelop.Location.X, Form1.lblTelop.Location.Y)
        Me.lblTelop.Text = Form2.tbxString1.Text


        'pbxImgFileOrg位置はスクリーン原点
        Me.pbxImgFileOrg.Location = New Point(0, 0)
        Form4.TopMost = True

    End Sub

    Public Sub setTelopFont()
        'フォント名の設定
        Select Case Form1.infoString.fontStyle
            Case 0
                Me.lblTelop.Font = New System.Drawing.Font(Form1.listFont(Form1.infoString.fontNo), Form1.infoString.fontSize)
            Case 1
                Me.lblTelop.Font = New System.Drawing.Font(Form1.listFont(Form1.infoString.fontNo), Form1.infoString.fontSize, FontStyle.Bold)
            Case 2
                Me.lblTelop.Font = New System.Drawing.Font(Form1.listFont(Form1.infoString.fontNo), Form1.infoString.fontSize, FontStyle.Italic)
            Case 3
                Me.lblTelop.Font = New System.Drawing.Font(Form1.listFont(Form1.infoString.fontNo), Form1.infoString.fontSize, FontStyle.Bold Or FontStyle.Italic)
            Case Else
                Return
        End Select

    End Sub

    Private Sub Form3_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, pbxImgFileOrg.MouseDown
        ' マウスの左ボタンが押されてたらクリック位置
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Only a left press stores the point, so a drag always measures from the last left
            ' press.
            Me.mousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Form3_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, pbxImgFileOrg.MouseMove
        ' マウスの左ボタンが押されてたらクリック位置を考慮してMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' mousePoint is the press point in client coordinates. Adding the cursor's offset from
            ' it keeps that point under the cursor. The picture box sits at the origin, so its
            ' event coordinates match the form's. Top moves after X is written, since writing X
            ' places the form at both spinners again.
            Me.Left += e.X - Me.mousePoint.X

            ' Only the spinner value is clamped to the range 0 to infoDisplay.width. The window
            ' itself stays where it was dragged. For example, Left = -15 writes 0, and Left = 2000
            ' with a width of 1920 writes 1920.
            If Me.Left < 0 Then
                Form2.nudPosOrgX1.Value = 0
            Else
                If Form1.infoDisplay.width < Me.Left Then
                    Form2.nudPosOrgX1.Value = Form1.infoDisplay.width
                Else
                    Form2.nudPosOrgX1.Value = Me.Left
                End If
            End If

            Me.Top += e.Y - Me.mousePoint.Y
            ' The same clamp applies vertically, against infoDisplay.height.
            If Me.Top < 0 Then
                Form2.nudPosOrgY1.Value = 0
            Else
                If Form1.infoDisplay.height < Me.Top Then
                    Form2.nudPosOrgY1.Value = Form1.infoDisplay.height
                Else
                    Form2.nudPosOrgY1.Value = Me.Top
                End If

            End If

        End If
    End Sub

    Private Sub Form3_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, pbxImgFileOrg.MouseUp

    End Sub

End Class
