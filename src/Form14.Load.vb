' When the form loads, it draws a dial of 72 tick marks on the canvas shape container, sets the
' needle shapes at zero, reads the _3 serial and display settings from the INI file, opens the
' port and sends the start-up commands. Each tick reuses the same form fields (degree, radian, X1,
' Y1, X2, Y2). Each block overwrites them before building its Points, so a tick depends only on
' its own degree. The display type read from the file chooses both the dial labels and the P36/P45
' and ZN/ZS commands. If the port does not open, the window is still built and is then stopped
' through Button13_Click at the very end.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the start-up steps in a fixed order: tick marks, needle positions, INI reads, port
    ''' open, display type, serial commands, then control states. The result of Connect is held in a
    ''' local and acted on only on the last line, after every control has been set.
    ''' </summary>
    Private Sub Form14_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Every tick block has the same shape. It sets degree, converts it to radians, and finds
        ' an inner and an outer point on a ray from the dial centre (X + 150, Y + 150). It then
        ' attaches a new LineShape to canvas between those points. The sine is subtracted because
        ' screen Y grows downward, so angles run counterclockwise from the right, as in ordinary
        ' maths.
        Dim line0 As LineShape = New LineShape()
        degree = 90
        ' Degrees to radians: 90 gives Math.PI * 90 / 180 = 1.5708.
        radian = Math.PI * degree / 180
        ' At 90 degrees cos is about 0 and sin is 1, so the start point is (X + 150, Y + 150 -
        ' r2), straight above the centre by r2. The end point lies on the same ray at r3.
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        ' The canvas is put on the form before any tick is parented to it, so every shape added
        ' below is drawn inside this form.
        canvas.Parent = Me
        ' Setting Parent to the container adds the shape to it, so the line stays on the dial
        ' after the local variable goes out of scope.
        line0.Parent = canvas
        ' Width 3 marks the major ticks, one every 30 degrees: 90, 60, 30, 0, and so on down to
        ' -180, plus 150 and 120. All other ticks are width 1.
        line0.BorderWidth = 3
        line0.BorderColor = Color.Peru
        ' Point is a structure, so the current X1 and Y1 values are copied here. The next block
        ' can overwrite the shared fields without moving this line.
        line0.StartPoint = New Point(X1, Y1)
        line0.EndPoint = New Point(X2, Y2)


        ' Ticks at odd multiples of 5 degrees are drawn between r7 and r5 instead of r2 and r3,
        ' which sets them apart from the 10-degree ticks.
        Dim line15 As LineShape = New LineShape()
        degree = 85
        radian = Math.PI * degree / 180
        ' At 85 degrees cos is 0.0872 and sin is 0.9962, so this tick sits just right of the top
        ' one. It starts at (X + 150 + 0.0872 * r7, Y + 150 - 0.9962 * r7) and ends at the
        ' matching point at r5.
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line15.Parent = canvas
        line15.BorderWidth = 1
        line15.BorderColor = Color.Peru
        line15.StartPoint = New Point(X1, Y1)
        line15.EndPoint = New Point(X2, Y2)

        Dim line1 As LineShape = New LineShape()
        ' The 10-degree ticks (80, 70, 60 ...) keep the r2 to r3 radii, and the two kinds
        ' alternate down the whole list.
        degree = 80
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line1.Parent = canvas
        line1.BorderWidth = 1
        line1.BorderColor = Color.Peru
        line1.StartPoint = New Point(X1, Y1)
        line1.EndPoint = New Point(X2, Y2)

        Dim line2 As LineShape = New LineShape()
        degree = 75
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line2.Parent = canvas
        line2.BorderWidth = 1
        line2.BorderColor = Color.Peru
        line2.StartPoint = New Point(X1, Y1)
        line2.EndPoint = New Point(X2, Y2)

        Dim line3 As LineShape = New LineShape()
        degree = 70
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line3.Parent = canvas
        line3.BorderWidth = 1
        line3.BorderColor = Color.Peru
        line3.StartPoint = New Point(X1, Y1)
        line3.EndPoint = New Point(X2, Y2)

        Dim line16 As LineShape = New LineShape()
        degree = 65
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line16.Parent = canvas
        line16.BorderWidth = 1
        line16.BorderColor = Color.Peru
        line16.StartPoint = New Point(X1, Y1)
        line16.EndPoint = New Point(X2, Y2)

        Dim line4 As LineShape = New LineShape()
        degree = 60
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line4.Parent = canvas
        ' Second major tick, at 60 degrees, 30 below the top one.
        line4.BorderWidth = 3
        line4.BorderColor = Color.Peru
        line4.StartPoint = New Point(X1, Y1)
        line4.EndPoint = New Point(X2, Y2)

        Dim line17 As LineShape = New LineShape()
        degree = 55
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line17.Parent = canvas
        line17.BorderWidth = 1
        line17.BorderColor = Color.Peru
        line17.StartPoint = New Point(X1, Y1)
        line17.EndPoint = New Point(X2, Y2)

        Dim line5 As LineShape = New LineShape()
        degree = 50
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line5.Parent = canvas
        line5.BorderWidth = 1
        line5.BorderColor = Color.Peru
        line5.StartPoint = New Point(X1, Y1)
        line5.EndPoint = New Point(X2, Y2)

        Dim line6 As LineShape = New LineShape()
        ' At 45 degrees cos and sin are both about 0.7071. The start is (X + 150 + 0.7071 * r7, Y
        ' + 150 - 0.7071 * r7), up and to the right of the centre.
        degree = 45
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line6.Parent = canvas
        line6.BorderWidth = 1
        line6.BorderColor = Color.Peru
        line6.StartPoint = New Point(X1, Y1)
        line6.EndPoint = New Point(X2, Y2)

        Dim line7 As LineShape = New LineShape()
        degree = 40
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line7.Parent = canvas
        line7.BorderWidth = 1
        line7.BorderColor = Color.Peru
        line7.StartPoint = New Point(X1, Y1)
        line7.EndPoint = New Point(X2, Y2)

        Dim line8 As LineShape = New LineShape()
        degree = 35
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line8.Parent = canvas
        line8.BorderWidth = 1
        line8.BorderColor = Color.Peru
        line8.StartPoint = New Point(X1, Y1)
        line8.EndPoint = New Point(X2, Y2)

        Dim line9 As LineShape = New LineShape()
        ' At 30 degrees cos is 0.866 and sin is 0.5; the width of 3 makes this a major tick.
        degree = 30
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line9.Parent = canvas
        line9.BorderWidth = 3
        line9.BorderColor = Color.Peru
        line9.StartPoint = New Point(X1, Y1)
        line9.EndPoint = New Point(X2, Y2)

        Dim line10 As LineShape = New LineShape()
        degree = 25
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line10.Parent = canvas
        line10.BorderWidth = 1
        line10.BorderColor = Color.Peru
        line10.StartPoint = New Point(X1, Y1)
        line10.EndPoint = New Point(X2, Y2)

        Dim line11 As LineShape = New LineShape()
        degree = 20
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line11.Parent = canvas
        line11.BorderWidth = 1
        line11.BorderColor = Color.Peru
        line11.StartPoint = New Point(X1, Y1)
        line11.EndPoint = New Point(X2, Y2)

        Dim line18 As LineShape = New LineShape()
        degree = 15
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line18.Parent = canvas
        line18.BorderWidth = 1
        line18.BorderColor = Color.Peru
        line18.StartPoint = New Point(X1, Y1)
        line18.EndPoint = New Point(X2, Y2)

        Dim line12 As LineShape = New LineShape()
        degree = 10
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line12.Parent = canvas
        line12.BorderWidth = 1
        line12.BorderColor = Color.Peru
        line12.StartPoint = New Point(X1, Y1)
        line12.EndPoint = New Point(X2, Y2)

        Dim line13 As LineShape = New LineShape()
        degree = 5
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line13.Parent = canvas
        line13.BorderWidth = 1
        line13.BorderColor = Color.Peru
        line13.StartPoint = New Point(X1, Y1)
        line13.EndPoint = New Point(X2, Y2)

        Dim line14 As LineShape = New LineShape()
        ' At 0 degrees cos is 1 and sin is 0, giving a level tick pointing right, from (X + 150 +
        ' r2, Y + 150) to (X + 150 + r3, Y + 150).
        degree = 0
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line14.Parent = canvas
        line14.BorderWidth = 3
        line14.BorderColor = Color.Peru
        line14.StartPoint = New Point(X1, Y1)
        line14.EndPoint = New Point(X2, Y2)

        Dim line23 As LineShape = New LineShape()
        ' From here the degrees go negative, which moves the ray clockwise below the horizontal,
        ' because a negative sine turns the subtraction into an addition. For example, -5 gives a
        ' sin of about -0.0872, so Y1 = Y + 150 + 0.0872 * r7.
        degree = -5
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line23.Parent = canvas
        line23.BorderWidth = 1
        line23.BorderColor = Color.Peru
        line23.StartPoint = New Point(X1, Y1)
        line23.EndPoint = New Point(X2, Y2)


        Dim line24 As LineShape = New LineShape()
        degree = -10
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line24.Parent = canvas
        line24.BorderWidth = 1
        line24.BorderColor = Color.Peru
        line24.StartPoint = New Point(X1, Y1)
        line24.EndPoint = New Point(X2, Y2)

        Dim line25 As LineShape = New LineShape()
        degree = -15
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line25.Parent = canvas
        line25.BorderWidth = 1
        line25.BorderColor = Color.Peru
        line25.StartPoint = New Point(X1, Y1)
        line25.EndPoint = New Point(X2, Y2)


        Dim line26 As LineShape = New LineShape()
        degree = -20
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line26.Parent = canvas
        line26.BorderWidth = 1
        line26.BorderColor = Color.Peru
        line26.StartPoint = New Point(X1, Y1)
        line26.EndPoint = New Point(X2, Y2)

        Dim line27 As LineShape = New LineShape()
        degree = -25
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line27.Parent = canvas
        line27.BorderWidth = 1
        line27.BorderColor = Color.Peru
        line27.StartPoint = New Point(X1, Y1)
        line27.EndPoint = New Point(X2, Y2)

        Dim line28 As LineShape = New LineShape()
        degree = -30
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line28.Parent = canvas
        ' The -30 tick mirrors the 30 tick below the horizontal. X is the same, and Y is offset by
        ' +0.5 * r2 instead of -0.5 * r2.
        line28.BorderWidth = 3
        line28.BorderColor = Color.Peru
        line28.StartPoint = New Point(X1, Y1)
        line28.EndPoint = New Point(X2, Y2)

        Dim line29 As LineShape = New LineShape()
        degree = -35
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line29.Parent = canvas
        line29.BorderWidth = 1
        line29.BorderColor = Color.Peru
        line29.StartPoint = New Point(X1, Y1)
        line29.EndPoint = New Point(X2, Y2)


        Dim line30 As LineShape = New LineShape()
        degree = -40
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line30.Parent = canvas
        line30.BorderWidth = 1
        line30.BorderColor = Color.Peru
        line30.StartPoint = New Point(X1, Y1)
        line30.EndPoint = New Point(X2, Y2)

        Dim line31 As LineShape = New LineShape()
        degree = -45
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line31.Parent = canvas
        line31.BorderWidth = 1
        line31.BorderColor = Color.Peru
        line31.StartPoint = New Point(X1, Y1)
        line31.EndPoint = New Point(X2, Y2)
        Dim line32 As LineShape = New LineShape()
        degree = -50
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line32.Parent = canvas
        line32.BorderWidth = 1
        line32.BorderColor = Color.Peru
        line32.StartPoint = New Point(X1, Y1)
        line32.EndPoint = New Point(X2, Y2)

        Dim line33 As LineShape = New LineShape()
        degree = -55
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line33.Parent = canvas
        line33.BorderWidth = 1
        line33.BorderColor = Color.Peru
        line33.StartPoint = New Point(X1, Y1)
        line33.EndPoint = New Point(X2, Y2)

        Dim line34 As LineShape = New LineShape()
        degree = -60
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line34.Parent = canvas
        line34.BorderWidth = 3
        line34.BorderColor = Color.Peru
        line34.StartPoint = New Point(X1, Y1)
        line34.EndPoint = New Point(X2, Y2)

        Dim line35 As LineShape = New LineShape()
        degree = -65
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line35.Parent = canvas
        line35.BorderWidth = 1
        line35.BorderColor = Color.Peru
        line35.StartPoint = New Point(X1, Y1)
        line35.EndPoint = New Point(X2, Y2)
        Dim line36 As LineShape = New LineShape()
        degree = -70
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line36.Parent = canvas
        line36.BorderWidth = 1
        line36.BorderColor = Color.Peru
        line36.StartPoint = New Point(X1, Y1)
        line36.EndPoint = New Point(X2, Y2)

        Dim line37 As LineShape = New LineShape()
        degree = -75
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line37.Parent = canvas
        line37.BorderWidth = 1
        line37.BorderColor = Color.Peru
        line37.StartPoint = New Point(X1, Y1)
        line37.EndPoint = New Point(X2, Y2)

        Dim line38 As LineShape = New LineShape()
        degree = -80
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line38.Parent = canvas
        line38.BorderWidth = 1
        line38.BorderColor = Color.Peru
        line38.StartPoint = New Point(X1, Y1)
        line38.EndPoint = New Point(X2, Y2)

        Dim line39 As LineShape = New LineShape()
        degree = -85
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line39.Parent = canvas
        line39.BorderWidth = 1
        line39.BorderColor = Color.Peru
        line39.StartPoint = New Point(X1, Y1)
        line39.EndPoint = New Point(X2, Y2)
        Dim line40 As LineShape = New LineShape()
        ' At -90 degrees sin is -1 and cos is about 0, so this major tick hangs straight below the
        ' centre, from Y + 150 + r2 to Y + 150 + r3.
        degree = -90
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line40.Parent = canvas
        line40.BorderWidth = 3
        line40.BorderColor = Color.Peru
        line40.StartPoint = New Point(X1, Y1)
        line40.EndPoint = New Point(X2, Y2)

        Dim line41 As LineShape = New LineShape()
        degree = -95
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line41.Parent = canvas
        line41.BorderWidth = 1
        line41.BorderColor = Color.Peru
        line41.StartPoint = New Point(X1, Y1)
        line41.EndPoint = New Point(X2, Y2)


        Dim line42 As LineShape = New LineShape()
        degree = -100
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line42.Parent = canvas
        line42.BorderWidth = 1
        line42.BorderColor = Color.Peru
        line42.StartPoint = New Point(X1, Y1)
        line42.EndPoint = New Point(X2, Y2)

        Dim line43 As LineShape = New LineShape()
        degree = -105
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line43.Parent = canvas
        line43.BorderWidth = 1
        line43.BorderColor = Color.Peru
        line43.StartPoint = New Point(X1, Y1)
        line43.EndPoint = New Point(X2, Y2)

        Dim line44 As LineShape = New LineShape()
        degree = -110
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line44.Parent = canvas
        line44.BorderWidth = 1
        line44.BorderColor = Color.Peru
        line44.StartPoint = New Point(X1, Y1)
        line44.EndPoint = New Point(X2, Y2)

        Dim line45 As LineShape = New LineShape()
        degree = -115
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line45.Parent = canvas
        line45.BorderWidth = 1
        line45.BorderColor = Color.Peru
        line45.StartPoint = New Point(X1, Y1)
        line45.EndPoint = New Point(X2, Y2)


        Dim line46 As LineShape = New LineShape()
        degree = -120
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line46.Parent = canvas
        line46.BorderWidth = 3
        line46.BorderColor = Color.Peru
        line46.StartPoint = New Point(X1, Y1)
        line46.EndPoint = New Point(X2, Y2)

        Dim line47 As LineShape = New LineShape()
        degree = -125
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line47.Parent = canvas
        line47.BorderWidth = 1
        line47.BorderColor = Color.Peru
        line47.StartPoint = New Point(X1, Y1)
        line47.EndPoint = New Point(X2, Y2)


        Dim line48 As LineShape = New LineShape()
        degree = -130
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line48.Parent = canvas
        line48.BorderWidth = 1
        line48.BorderColor = Color.Peru
        line48.StartPoint = New Point(X1, Y1)
        line48.EndPoint = New Point(X2, Y2)

        Dim line49 As LineShape = New LineShape()
        ' At -135 cos and sin are both about -0.7071, placing the tick in the lower left, at X +
        ' 150 - 0.7071 * r7 and Y + 150 + 0.7071 * r7.
        degree = -135
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line49.Parent = canvas
        line49.BorderWidth = 1
        line49.BorderColor = Color.Peru
        line49.StartPoint = New Point(X1, Y1)
        line49.EndPoint = New Point(X2, Y2)
        Dim line50 As LineShape = New LineShape()
        degree = -140
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line50.Parent = canvas
        line50.BorderWidth = 1
        line50.BorderColor = Color.Peru
        line50.StartPoint = New Point(X1, Y1)
        line50.EndPoint = New Point(X2, Y2)

        Dim line51 As LineShape = New LineShape()
        degree = -145
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line51.Parent = canvas
        line51.BorderWidth = 1
        line51.BorderColor = Color.Peru
        line51.StartPoint = New Point(X1, Y1)
        line51.EndPoint = New Point(X2, Y2)


        Dim line52 As LineShape = New LineShape()
        degree = -150
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line52.Parent = canvas
        line52.BorderWidth = 3
        line52.BorderColor = Color.Peru
        line52.StartPoint = New Point(X1, Y1)
        line52.EndPoint = New Point(X2, Y2)

        Dim line53 As LineShape = New LineShape()
        degree = -155
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line53.Parent = canvas
        line53.BorderWidth = 1
        line53.BorderColor = Color.Peru
        line53.StartPoint = New Point(X1, Y1)
        line53.EndPoint = New Point(X2, Y2)


        Dim line54 As LineShape = New LineShape()
        degree = -160
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line54.Parent = canvas
        line54.BorderWidth = 1
        line54.BorderColor = Color.Peru
        line54.StartPoint = New Point(X1, Y1)
        line54.EndPoint = New Point(X2, Y2)

        Dim line55 As LineShape = New LineShape()
        degree = -165
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line55.Parent = canvas
        line55.BorderWidth = 1
        line55.BorderColor = Color.Peru
        line55.StartPoint = New Point(X1, Y1)
        line55.EndPoint = New Point(X2, Y2)
        Dim line56 As LineShape = New LineShape()
        degree = -170
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line56.Parent = canvas
        line56.BorderWidth = 1
        line56.BorderColor = Color.Peru
        line56.StartPoint = New Point(X1, Y1)
        line56.EndPoint = New Point(X2, Y2)

        Dim line57 As LineShape = New LineShape()
        degree = -175
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line57.Parent = canvas
        line57.BorderWidth = 1
        line57.BorderColor = Color.Peru
        line57.StartPoint = New Point(X1, Y1)
        line57.EndPoint = New Point(X2, Y2)
        Dim line58 As LineShape = New LineShape()
        ' At -180 cos is -1 and sin is about 0, so this major tick points straight left, from X +
        ' 150 - r2 to X + 150 - r3.
        degree = -180
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line58.Parent = canvas
        line58.BorderWidth = 3
        line58.BorderColor = Color.Peru
        line58.StartPoint = New Point(X1, Y1)
        line58.EndPoint = New Point(X2, Y2)

        Dim line59 As LineShape = New LineShape()
        ' Past -180 the ray moves into the upper left quarter. -185 has the same cos and sin as
        ' 175, so this tick sits just above the left major tick.
        degree = -185
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line59.Parent = canvas
        line59.BorderWidth = 1
        line59.BorderColor = Color.Peru
        line59.StartPoint = New Point(X1, Y1)
        line59.EndPoint = New Point(X2, Y2)


        Dim line60 As LineShape = New LineShape()
        degree = -190
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line60.Parent = canvas
        line60.BorderWidth = 1
        line60.BorderColor = Color.Peru
        line60.StartPoint = New Point(X1, Y1)
        line60.EndPoint = New Point(X2, Y2)

        Dim line61 As LineShape = New LineShape()
        degree = -195
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line61.Parent = canvas
        line61.BorderWidth = 1
        line61.BorderColor = Color.Peru
        line61.StartPoint = New Point(X1, Y1)
        line61.EndPoint = New Point(X2, Y2)

        Dim line62 As LineShape = New LineShape()
        degree = -200
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line62.Parent = canvas
        line62.BorderWidth = 1
        line62.BorderColor = Color.Peru
        line62.StartPoint = New Point(X1, Y1)
        line62.EndPoint = New Point(X2, Y2)

        Dim line63 As LineShape = New LineShape()
        degree = -205
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line63.Parent = canvas
        line63.BorderWidth = 1
        line63.BorderColor = Color.Peru
        line63.StartPoint = New Point(X1, Y1)
        line63.EndPoint = New Point(X2, Y2)

        Dim line65 As LineShape = New LineShape()
        ' 150 degrees equals -210 plus 360, so this major tick fills the -210 slot in the
        ' descending run. Both angles give cos -0.866 and sin 0.5, so the point is the same.
        degree = 150
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line65.Parent = canvas
        line65.BorderWidth = 3
        line65.BorderColor = Color.Peru
        line65.StartPoint = New Point(X1, Y1)
        line65.EndPoint = New Point(X2, Y2)

        Dim line64 As LineShape = New LineShape()
        ' The descending run resumes at -215 after the 150 tick.
        degree = -215
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line64.Parent = canvas
        line64.BorderWidth = 1
        line64.BorderColor = Color.Peru
        line64.StartPoint = New Point(X1, Y1)
        line64.EndPoint = New Point(X2, Y2)

        Dim line66 As LineShape = New LineShape()
        degree = -220
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line66.Parent = canvas
        line66.BorderWidth = 1
        line66.BorderColor = Color.Peru
        line66.StartPoint = New Point(X1, Y1)
        line66.EndPoint = New Point(X2, Y2)

        Dim line67 As LineShape = New LineShape()
        degree = -225
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line67.Parent = canvas
        line67.BorderWidth = 1
        line67.BorderColor = Color.Peru
        line67.StartPoint = New Point(X1, Y1)
        line67.EndPoint = New Point(X2, Y2)

        Dim line68 As LineShape = New LineShape()
        degree = -230
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line68.Parent = canvas
        line68.BorderWidth = 1
        line68.BorderColor = Color.Peru
        line68.StartPoint = New Point(X1, Y1)
        line68.EndPoint = New Point(X2, Y2)

        Dim line69 As LineShape = New LineShape()
        degree = -235
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line69.Parent = canvas
        line69.BorderWidth = 1
        line69.BorderColor = Color.Peru
        line69.StartPoint = New Point(X1, Y1)
        line69.EndPoint = New Point(X2, Y2)

        Dim line70 As LineShape = New LineShape()
        ' 120 degrees equals -240 plus 360 and fills that slot: cos -0.5, sin 0.866, up and left
        ' of the centre.
        degree = 120
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line70.Parent = canvas
        line70.BorderWidth = 3
        line70.BorderColor = Color.Peru
        line70.StartPoint = New Point(X1, Y1)
        line70.EndPoint = New Point(X2, Y2)

        Dim line71 As LineShape = New LineShape()
        degree = -245
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line71.Parent = canvas
        line71.BorderWidth = 1
        line71.BorderColor = Color.Peru
        line71.StartPoint = New Point(X1, Y1)
        line71.EndPoint = New Point(X2, Y2)

        Dim line72 As LineShape = New LineShape()
        degree = -250
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line72.Parent = canvas
        line72.BorderWidth = 1
        line72.BorderColor = Color.Peru
        line72.StartPoint = New Point(X1, Y1)
        line72.EndPoint = New Point(X2, Y2)

        Dim line73 As LineShape = New LineShape()
        degree = -255
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line73.Parent = canvas
        line73.BorderWidth = 1
        line73.BorderColor = Color.Peru
        line73.StartPoint = New Point(X1, Y1)
        line73.EndPoint = New Point(X2, Y2)

        Dim line74 As LineShape = New LineShape()
        degree = -260
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r3
        Y2 = Y + 150 - Math.Sin(radian) * r3        '通常計算値
        line74.Parent = canvas
        line74.BorderWidth = 1
        line74.BorderColor = Color.Peru
        line74.StartPoint = New Point(X1, Y1)
        line74.EndPoint = New Point(X2, Y2)

        Dim line75 As LineShape = New LineShape()
        ' The last tick, -265, points the same way as 95, five degrees past the top tick at 90.
        ' This closes the circle at 72 ticks, one every 5 degrees.
        degree = -265
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r7
        Y1 = Y + 150 - Math.Sin(radian) * r7        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r5
        Y2 = Y + 150 - Math.Sin(radian) * r5        '通常計算値
        line75.Parent = canvas
        line75.BorderWidth = 1
        line75.BorderColor = Color.Peru
        line75.StartPoint = New Point(X1, Y1)
        line75.EndPoint = New Point(X2, Y2)

        '指針線設定
        degree = 0
        ' The needle starts at 0 degrees, pointing right. It is built from two shapes that share
        ' the point at r4: LineShape2 runs from r2 to r4 and LineShape1 from r4 to r6. X2 and Y2
        ' therefore end one shape and start the other.
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r4
        Y2 = Y + 150 - Math.Sin(radian) * r4        '通常計算値
        X3 = X + 150 + Math.Cos(radian) * r6
        Y3 = Y + 150 - Math.Sin(radian) * r6        '通常計算値
        LineShape2.StartPoint = New Point(X1, Y1)
        LineShape2.EndPoint = New Point(X2, Y2)
        LineShape1.StartPoint = New Point(X2, Y2)
        LineShape1.EndPoint = New Point(X3, Y3)
        ' LineShape3 gets the same 0-degree segment, r2 to r4, in black. It is made visible here
        ' and hidden again near the end of this method.
        degree = 0
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r4
        Y2 = Y + 150 - Math.Sin(radian) * r4        '通常計算値
        LineShape3.Visible = True
        LineShape3.BorderWidth = 1
        LineShape3.BorderColor = Color.Black
        LineShape3.StartPoint = New Point(X1, Y1)
        LineShape3.EndPoint = New Point(X2, Y2)

        ' LineShape4 uses the same coordinates as LineShape3; only the colour differs, red instead
        ' of black.
        degree = 0
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r2
        Y1 = Y + 150 - Math.Sin(radian) * r2        '通常計算値
        X2 = X + 150 + Math.Cos(radian) * r4
        Y2 = Y + 150 - Math.Sin(radian) * r4        '通常計算値
        LineShape4.Visible = True
        LineShape4.BorderWidth = 1
        LineShape4.BorderColor = Color.Red
        LineShape4.StartPoint = New Point(X1, Y1)
        LineShape4.EndPoint = New Point(X2, Y2)

        '3号機
        Dim iniFile As New Class1(Application.StartupPath & "\" & "SolteVel.INI")
        ' All keys for this window carry the _3 suffix. The file is SolteVel.INI in the
        ' application start-up folder, and each read passes Nothing as the default.
        strCOMno_3 = iniFile.GetIniString("RS232SET", "RS232PRT_3", Nothing)
        ' Val reads the leading number of the text, so "9600abc" gives 9600 and text with no
        ' leading number gives 0 instead of an error. The port, parity, type and speed reads keep
        ' the text as returned.
        intBAURATE_3 = Val(iniFile.GetIniString("RS232SET", "RS232BAU_3", Nothing))
        intDATA_3 = Val(iniFile.GetIniString("RS232SET", "RS232DAT_3", Nothing))
        strPARITY_3 = iniFile.GetIniString("RS232SET", "RS232PARITY_3", Nothing)
        intSTOP_3 = Val(iniFile.GetIniString("RS232SET", "RS232STP_3", Nothing))
        strRtype_3 = iniFile.GetIniString("FUN232RT", "RTYPE_3", Nothing)
        strRspeed_3 = iniFile.GetIniString("FUN232RT", "RSPEED_3", Nothing)
        intPRESET_AZ_3 = iniFile.GetIniString("PRESET", "AZ_3", Nothing)
        intVDET_AZ_3 = Val(iniFile.GetIniString("VDET", "AZ_3", Nothing))
        intADJazr_3 = Val(iniFile.GetIniString("ROADJUST", "AZR_3", Nothing))
        intADJazl_3 = Val(iniFile.GetIniString("ROADJUST", "AZL_3", Nothing))

        ' The title is set before the "\\.\" prefix is added below, so it shows the port name
        ' exactly as stored in SolteVel.INI.
        Me.Text = "CH3 SolteVel    " + strCOMno_3

        ' Parity text is matched case-sensitively against three exact words: "even" gives 2, "odd"
        ' 1 and "none" 0. Any other text, such as "Even", matches no test, so int3NOPARITY keeps
        ' whatever it held before.
        If strPARITY_3 = "even" Then int3NOPARITY = 2
        If strPARITY_3 = "odd" Then int3NOPARITY = 1
        If strPARITY_3 = "none" Then int3NOPARITY = 0
        ' Stop bits map 1 to 0 and 2 to 2. Any other value, including the 0 that Val gives for
        ' unreadable text, leaves int3STOP unchanged.
        If intSTOP_3 = 1 Then int3STOP = 0 '1=0 2=2
        If intSTOP_3 = 2 Then int3STOP = 2
        ' A name of five characters or more, such as COM10 or COM100, gets the "\\.\" prefix,
        ' giving "\\.\COM10". Windows needs that form for ports above COM9. COM1 to COM9 have
        ' four characters and are opened as written.
        If strCOMno_3.Length >= 5 Then strCOMno_3 = "\\.\" + strCOMno_3
        ' When Connect returns False, the message box is shown and Load carries on; at its end
        ' the window is stopped as by 停止, so that the port can be set and 開始 tried again.
        Dim connected As Boolean = obj.Connect(strCOMno_3, intBAURATE_3, intDATA_3, int3NOPARITY, int3STOP)
        If Not connected Then
            MsgBox("CH3 シリアルポートの設定をしてください")
        End If

        ' strRtype_3 selects one of five display types, "0" to "4". Each branch sets the three
        ' flags, the mode text later shown in Label1, and the dial labels Label30 to Label35. A
        ' value outside "0" to "4" matches no branch, so the flags, strMetxt_3 and the labels keep
        ' their earlier values.
        If strRtype_3 = "0" Then      '0="360北"=bo3645=TRUE bons=TRUE rdxa=FALSE
            bo3645_3 = True
            bons_3 = True
            rdxa_3 = False
            strMetxt_3 = "360度 北中心表示モード"
            ' Type 0 labels read 180, 270, 0, 90, 180, which puts 0 in the middle of the five
            ' used. Label35 is blank because a 360 scale needs only five marks.
            Label30.Text = "180"
            Label31.Text = "270"
            Label32.Text = "0"
            Label33.Text = "90"
            Label34.Text = "180"
            Label35.Text = ""
        End If
        If strRtype_3 = "1" Then      '1="360南"=bo3645=TRUE bons=FALSE rdxa=FALSE
            bo3645_3 = True
            bons_3 = False
            rdxa_3 = False
            strMetxt_3 = "360度 南中心表示モード"
            ' Type 1 labels run from 0 to 360 in steps of 90, putting 180 in the middle slot;
            ' Label35 again stays blank.
            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label34.Text = "360"
            Label35.Text = ""
        End If

        If strRtype_3 = "2" Then      '2="450北"=bo3645=FALSE bons=FALSE rdxa=FALSE
            bo3645_3 = False
            bons_3 = False
            rdxa_3 = False
            strMetxt_3 = "450度表示モード"
            ' The 450 types fill all six labels; type 2 uses 0, 90, 180, 270, 360, 450.
            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label34.Text = "360"
            Label35.Text = "450"
        End If

        If strRtype_3 = "3" Then      '3="450南"=bo3645=FALSE bons=FALSE rdxa=TRUE
            bo3645_3 = False
            bons_3 = False
            ' Type 3 differs from type 2 only in setting rdxa_3 to True; its labels, bo3645_3 and
            ' bons_3 are the same.
            rdxa_3 = True
            strMetxt_3 = "450度 南中心表示モード"
            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label34.Text = "360"
            Label35.Text = "450"
        End If

        If strRtype_3 = "4" Then      '4="450北"=bo3645=FALSE bons=TRUE rdxa=TRUE
            bo3645_3 = False
            ' Type 4 pairs bons_3 True with rdxa_3 True. Its labels start at 180, wrap through 0
            ' and end at 270, giving six marks over 450 degrees.
            bons_3 = True
            rdxa_3 = True
            strMetxt_3 = "450度 北中心表示モード"
            Label30.Text = "180"
            Label31.Text = "270"
            Label32.Text = "0"
            Label33.Text = "90"
            Label34.Text = "180"
            Label35.Text = "270"
        End If

        ' TextBox1 shows the preset azimuth from [PRESET] AZ_3. Unlike the reads around it, this
        ' one is not passed through Val. It is set after the type, so that TextBox1_TextChanged
        ' checks it against this type's range.
        TextBox1.Text = intPRESET_AZ_3
        Nop()
        ' The two tests cover both values of bo3645_3, so exactly one command goes out, each
        ' ending in a carriage return. P36 is sent for types 0 and 1, and P45 for types 2 to 4.
        If bo3645_3 = True Then obj.Send("P36" & vbCr)

        If bo3645_3 = False Then obj.Send("P45" & vbCr)

        ' In the same way, ZN is sent for types 0 and 4, where bons_3 is True, and ZS for types 1
        ' to 3.
        If bons_3 = True Then obj.Send("ZN" & vbCr)

        If bons_3 = False Then obj.Send("ZS" & vbCr)

        ' In a one-line If, the colon-joined statements after Then all belong to the True branch.
        ' A match sends the X command and turns its button green, while a miss only turns that
        ' button grey. With strRspeed_3 = "3", Button11 turns green and Buttons 9, 10 and 12 grey.
        ' A value outside "1" to "4" sends no X command and leaves all four buttons grey.
        If strRspeed_3 = "1" Then obj.Send("X1" & vbCr) : Button9.BackColor = Color.LightGreen Else Button9.BackColor = Color.LightGray
        If strRspeed_3 = "2" Then obj.Send("X2" & vbCr) : Button10.BackColor = Color.LightGreen Else Button10.BackColor = Color.LightGray
        If strRspeed_3 = "3" Then obj.Send("X3" & vbCr) : Button11.BackColor = Color.LightGreen Else Button11.BackColor = Color.LightGray
        If strRspeed_3 = "4" Then obj.Send("X4" & vbCr) : Button12.BackColor = Color.LightGreen Else Button12.BackColor = Color.LightGray

        ' The VDET value is sent as decimal text after "VA": 12 gives "VA12" plus a carriage
        ' return, and a value Val could not read goes out as "VA0".
        obj.Send("VA" & intVDET_AZ_3 & vbCr)

        ' Both timers start only after the start-up commands above have been passed to Send.
        Timer1.Enabled = True
        Timer2.Enabled = True
        ' These enables and the timer starts are undone at the end if Connect failed.
        Button1.Enabled = False
        ' Button13 is enabled while Button1 and the settings menu are disabled. Button13_Click is
        ' the same handler called on the last line when the port did not open.
        Button13.Enabled = True
        設定ToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = True
        GroupBox3.Enabled = True
        Label1.Text = strMetxt_3
        ' Maximum is set before Value, so the 0 to 450 range is in place first. The range matches
        ' the largest scale among the types, 450.
        TrackBar2.Minimum = 0
        TrackBar2.Maximum = 450
        TrackBar2.Value = 0

        ' The black and red needle shapes made visible above are hidden once start-up is done.
        LineShape3.Visible = False
        LineShape4.Visible = False
        ' Load's own sender and e are passed on, because the handler is called directly here
        ' rather than from a button click.
        If Not connected Then Button13_Click(sender, e)
    End Sub
End Class
