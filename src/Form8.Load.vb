' Builds the second-channel rotator window when it loads: it draws a ring of 72 tick lines, places
' the pointer shapes, reads the _2 serial and rotator settings from an INI file, opens the port
' and sends the start-up commands. The tick and pointer blocks share the fields degree, radian and
' X1 to Y3 as scratch space. Each block recomputes them before building its Points, so the order
' inside a block matters but the blocks do not depend on one another. The rotation type read from
' the INI sets the dial labels and chooses which P and Z commands are sent. The speed setting
' chooses at most one X command and one highlighted button. If Connect fails, Load still runs to
' its end and then calls Button13_Click.
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class Form8
    Inherits Form

    ''' <summary>
    ''' Runs on the form's Load event, once, before the window is first shown, and has no early
    ''' exit. It reads X, Y and the radii r2 to r7 but never writes them, so every tick and pointer
    ''' is centred on (X + 150, Y + 150). It writes degree, radian, X1, Y1, X2, Y2, X3 and Y3 many
    ''' times over, and their final values are those of the last pointer block.
    ''' </summary>
    Private Sub Form8_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '//////////////////////////////////////////////////////////////////////////////
        '　メーター線作成
        '//////////////////////////////////////////////////////////////////////////////

        '///////////////////////////////////////////////////////////////////////////////////////////////
        '　角度リセット
        '///////////////////////////////////////////////////////////////////////////////////////////////
        Dim MeterLine1 As New LineShape
        ' The ring starts at 90 degrees. Each later block lowers the angle by 5, and because the y
        ' term is subtracted, the ticks move clockwise on screen.
        degree = 90
        ' 90 × π / 180 = π/2, about 1.5708, because Math.Cos and Math.Sin take radians.
        radian = Math.PI * degree / 180

        ' cos(π/2) comes out near 6e-17 rather than exactly 0, so X1 lands on X + 150 to within
        ' rounding.
        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        ' Screen y grows downward, so the sine is subtracted. With sin = 1, Y1 = Y + 150 − r2, a
        ' point straight above the centre.
        Y1 = Y + 150 - Math.Sin(radian) * r2
        ' The end point uses the same angle with radius r3, so the tick runs along one radius from
        ' distance r2 to distance r3.
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        ' canvas is put on the form once, before the first line is handed to it. Every later block
        ' reuses the same canvas.
        canvas.Parent = Me
        ' Setting Parent attaches the shape to canvas, which keeps holding it after the local
        ' MeterLine1 goes out of scope when Load ends.
        MeterLine1.Parent = canvas
        MeterLine1.BorderWidth = 3
        MeterLine1.BorderColor = Color.Peru
        ' Point is a structure, so StartPoint gets its own copy of the numbers. The next block can
        ' overwrite X1 and Y1 without moving this line.
        MeterLine1.StartPoint = New Point(X1, Y1)
        MeterLine1.EndPoint = New Point(X2, Y2)

        ' Even-numbered lines use radii r7 and r5 instead of r2 and r3, so the ticks alternate
        ' between two radial spans every 5 degrees.
        Dim MeterLine2 As New LineShape
        ' At 85 degrees, cos ≈ 0.087 and sin ≈ 0.996, which puts this tick just clockwise of the
        ' top one.
        degree = 85
        radian = Math.PI * degree / 180

        ' The start point works out to (X + 150 + 0.087·r7, Y + 150 − 0.996·r7).
        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine2.Parent = canvas
        ' Thin, like every tick that is not on a 30-degree step.
        MeterLine2.BorderWidth = 1
        MeterLine2.BorderColor = Color.Peru
        MeterLine2.StartPoint = New Point(X1, Y1)
        MeterLine2.EndPoint = New Point(X2, Y2)

        Dim MeterLine3 As New LineShape
        ' At 80 degrees, cos ≈ 0.174 and sin ≈ 0.985. This odd-numbered line returns to the r2 to
        ' r3 span.
        degree = 80
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine3.Parent = canvas
        MeterLine3.BorderWidth = 1
        MeterLine3.BorderColor = Color.Peru
        MeterLine3.StartPoint = New Point(X1, Y1)
        MeterLine3.EndPoint = New Point(X2, Y2)

        Dim MeterLine4 As New LineShape
        ' At 75 degrees, cos ≈ 0.259 and sin ≈ 0.966, on the r7 to r5 span.
        degree = 75
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine4.Parent = canvas
        MeterLine4.BorderWidth = 1
        MeterLine4.BorderColor = Color.Peru
        MeterLine4.StartPoint = New Point(X1, Y1)
        MeterLine4.EndPoint = New Point(X2, Y2)

        Dim MeterLine5 As New LineShape
        ' At 70 degrees, cos ≈ 0.342 and sin ≈ 0.940, on the r2 to r3 span.
        degree = 70
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine5.Parent = canvas
        MeterLine5.BorderWidth = 1
        MeterLine5.BorderColor = Color.Peru
        MeterLine5.StartPoint = New Point(X1, Y1)
        MeterLine5.EndPoint = New Point(X2, Y2)

        Dim MeterLine6 As New LineShape
        ' At 65 degrees, cos ≈ 0.423 and sin ≈ 0.906, on the r7 to r5 span.
        degree = 65
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine6.Parent = canvas
        MeterLine6.BorderWidth = 1
        MeterLine6.BorderColor = Color.Peru
        MeterLine6.StartPoint = New Point(X1, Y1)
        MeterLine6.EndPoint = New Point(X2, Y2)

        Dim MeterLine7 As New LineShape
        ' At 60 degrees, cos = 0.5 and sin ≈ 0.866. This is the second heavy tick, 30 degrees
        ' clockwise of the top one.
        degree = 60
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine7.Parent = canvas
        ' Heavy because this line falls on a 30-degree step (number 1 + 6k with k = 1).
        MeterLine7.BorderWidth = 3
        MeterLine7.BorderColor = Color.Peru
        MeterLine7.StartPoint = New Point(X1, Y1)
        MeterLine7.EndPoint = New Point(X2, Y2)

        Dim MeterLine8 As New LineShape
        ' At 55 degrees, cos ≈ 0.574 and sin ≈ 0.819, on the r7 to r5 span.
        degree = 55
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine8.Parent = canvas
        MeterLine8.BorderWidth = 1
        MeterLine8.BorderColor = Color.Peru
        MeterLine8.StartPoint = New Point(X1, Y1)
        MeterLine8.EndPoint = New Point(X2, Y2)

        Dim MeterLine9 As New LineShape
        ' At 50 degrees, cos ≈ 0.643 and sin ≈ 0.766, on the r2 to r3 span.
        degree = 50
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine9.Parent = canvas
        MeterLine9.BorderWidth = 1
        MeterLine9.BorderColor = Color.Peru
        MeterLine9.StartPoint = New Point(X1, Y1)
        MeterLine9.EndPoint = New Point(X2, Y2)

        Dim MeterLine10 As New LineShape
        ' At 45 degrees, cos = sin ≈ 0.707, so the x and y offsets are equal and the tick lies on
        ' the diagonal up and to the right of centre.
        degree = 45
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine10.Parent = canvas
        MeterLine10.BorderWidth = 1
        MeterLine10.BorderColor = Color.Peru
        MeterLine10.StartPoint = New Point(X1, Y1)
        MeterLine10.EndPoint = New Point(X2, Y2)

        Dim MeterLine11 As New LineShape
        ' At 40 degrees, cos ≈ 0.766 and sin ≈ 0.643. These are the 50-degree values swapped,
        ' mirroring that tick across the diagonal.
        degree = 40
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine11.Parent = canvas
        MeterLine11.BorderWidth = 1
        MeterLine11.BorderColor = Color.Peru
        MeterLine11.StartPoint = New Point(X1, Y1)
        MeterLine11.EndPoint = New Point(X2, Y2)

        Dim MeterLine12 As New LineShape
        ' At 35 degrees, cos ≈ 0.819 and sin ≈ 0.574, on the r7 to r5 span.
        degree = 35
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine12.Parent = canvas
        MeterLine12.BorderWidth = 1
        MeterLine12.BorderColor = Color.Peru
        MeterLine12.StartPoint = New Point(X1, Y1)
        MeterLine12.EndPoint = New Point(X2, Y2)

        Dim MeterLine13 As New LineShape
        ' At 30 degrees, cos ≈ 0.866 and sin = 0.5. This is a heavy tick, as the width 3 below
        ' shows.
        degree = 30
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine13.Parent = canvas
        MeterLine13.BorderWidth = 3
        MeterLine13.BorderColor = Color.Peru
        MeterLine13.StartPoint = New Point(X1, Y1)
        MeterLine13.EndPoint = New Point(X2, Y2)

        Dim MeterLine14 As New LineShape
        ' At 25 degrees, cos ≈ 0.906 and sin ≈ 0.423, on the r7 to r5 span.
        degree = 25
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine14.Parent = canvas
        MeterLine14.BorderWidth = 1
        MeterLine14.BorderColor = Color.Peru
        MeterLine14.StartPoint = New Point(X1, Y1)
        MeterLine14.EndPoint = New Point(X2, Y2)

        Dim MeterLine15 As New LineShape
        ' At 20 degrees, cos ≈ 0.940 and sin ≈ 0.342, on the r2 to r3 span.
        degree = 20
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine15.Parent = canvas
        MeterLine15.BorderWidth = 1
        MeterLine15.BorderColor = Color.Peru
        MeterLine15.StartPoint = New Point(X1, Y1)
        MeterLine15.EndPoint = New Point(X2, Y2)

        Dim MeterLine16 As New LineShape
        ' At 15 degrees, cos ≈ 0.966 and sin ≈ 0.259, on the r7 to r5 span.
        degree = 15
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine16.Parent = canvas
        MeterLine16.BorderWidth = 1
        MeterLine16.BorderColor = Color.Peru
        MeterLine16.StartPoint = New Point(X1, Y1)
        MeterLine16.EndPoint = New Point(X2, Y2)

        Dim MeterLine17 As New LineShape
        ' At 10 degrees, cos ≈ 0.985 and sin ≈ 0.174, on the r2 to r3 span.
        degree = 10
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine17.Parent = canvas
        MeterLine17.BorderWidth = 1
        MeterLine17.BorderColor = Color.Peru
        MeterLine17.StartPoint = New Point(X1, Y1)
        MeterLine17.EndPoint = New Point(X2, Y2)

        Dim MeterLine18 As New LineShape
        ' At 5 degrees, cos ≈ 0.996 and sin ≈ 0.087, just above the horizontal on the right.
        degree = 5
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine18.Parent = canvas
        MeterLine18.BorderWidth = 1
        MeterLine18.BorderColor = Color.Peru
        MeterLine18.StartPoint = New Point(X1, Y1)
        MeterLine18.EndPoint = New Point(X2, Y2)

        Dim MeterLine19 As New LineShape
        ' At 0 degrees, cos = 1 and sin = 0, so Y1 and Y2 both equal Y + 150. This heavy tick lies
        ' flat, right of centre, from X + 150 + r2 to X + 150 + r3.
        degree = 0
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine19.Parent = canvas
        MeterLine19.BorderWidth = 3
        MeterLine19.BorderColor = Color.Peru
        MeterLine19.StartPoint = New Point(X1, Y1)
        MeterLine19.EndPoint = New Point(X2, Y2)

        Dim MeterLine20 As New LineShape
        ' Negative angles continue clockwise below the horizontal. At -5 degrees, sin ≈ -0.087,
        ' and subtracting it moves the point down to Y + 150 + 0.087·r7.
        degree = -5
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine20.Parent = canvas
        MeterLine20.BorderWidth = 1
        MeterLine20.BorderColor = Color.Peru
        MeterLine20.StartPoint = New Point(X1, Y1)
        MeterLine20.EndPoint = New Point(X2, Y2)

        Dim MeterLine21 As New LineShape
        ' At -10 degrees, cos ≈ 0.985 and sin ≈ -0.174, just below the right-hand horizontal.
        degree = -10
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine21.Parent = canvas
        MeterLine21.BorderWidth = 1
        MeterLine21.BorderColor = Color.Peru
        MeterLine21.StartPoint = New Point(X1, Y1)
        MeterLine21.EndPoint = New Point(X2, Y2)

        Dim MeterLine22 As New LineShape
        degree = -15
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine22.Parent = canvas
        MeterLine22.BorderWidth = 1
        MeterLine22.BorderColor = Color.Peru
        MeterLine22.StartPoint = New Point(X1, Y1)
        MeterLine22.EndPoint = New Point(X2, Y2)

        Dim MeterLine23 As New LineShape
        ' At -20 degrees, cos ≈ 0.940 and sin ≈ -0.342, on the r2 to r3 span.
        degree = -20
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine23.Parent = canvas
        MeterLine23.BorderWidth = 1
        MeterLine23.BorderColor = Color.Peru
        MeterLine23.StartPoint = New Point(X1, Y1)
        MeterLine23.EndPoint = New Point(X2, Y2)

        Dim MeterLine24 As New LineShape
        degree = -25
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine24.Parent = canvas
        MeterLine24.BorderWidth = 1
        MeterLine24.BorderColor = Color.Peru
        MeterLine24.StartPoint = New Point(X1, Y1)
        MeterLine24.EndPoint = New Point(X2, Y2)

        Dim MeterLine25 As New LineShape
        ' At -30 degrees, cos ≈ 0.866 and sin = -0.5. This is the heavy tick 30 degrees below the
        ' right-hand horizontal.
        degree = -30
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine25.Parent = canvas
        MeterLine25.BorderWidth = 3
        MeterLine25.BorderColor = Color.Peru
        MeterLine25.StartPoint = New Point(X1, Y1)
        MeterLine25.EndPoint = New Point(X2, Y2)

        Dim MeterLine26 As New LineShape
        degree = -35
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine26.Parent = canvas
        MeterLine26.BorderWidth = 1
        MeterLine26.BorderColor = Color.Peru
        MeterLine26.StartPoint = New Point(X1, Y1)
        MeterLine26.EndPoint = New Point(X2, Y2)

        Dim MeterLine27 As New LineShape
        degree = -40
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine27.Parent = canvas
        MeterLine27.BorderWidth = 1
        MeterLine27.BorderColor = Color.Peru
        MeterLine27.StartPoint = New Point(X1, Y1)
        MeterLine27.EndPoint = New Point(X2, Y2)

        Dim MeterLine28 As New LineShape
        ' At -45 degrees, cos ≈ 0.707 and sin ≈ -0.707, so the tick lies on the diagonal down and
        ' to the right of centre.
        degree = -45
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine28.Parent = canvas
        MeterLine28.BorderWidth = 1
        MeterLine28.BorderColor = Color.Peru
        MeterLine28.StartPoint = New Point(X1, Y1)
        MeterLine28.EndPoint = New Point(X2, Y2)

        Dim MeterLine29 As New LineShape
        degree = -50
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine29.Parent = canvas
        MeterLine29.BorderWidth = 1
        MeterLine29.BorderColor = Color.Peru
        MeterLine29.StartPoint = New Point(X1, Y1)
        MeterLine29.EndPoint = New Point(X2, Y2)

        Dim MeterLine30 As New LineShape
        degree = -55
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine30.Parent = canvas
        MeterLine30.BorderWidth = 1
        MeterLine30.BorderColor = Color.Peru
        MeterLine30.StartPoint = New Point(X1, Y1)
        MeterLine30.EndPoint = New Point(X2, Y2)

        Dim MeterLine31 As New LineShape
        ' At -60 degrees, cos = 0.5 and sin ≈ -0.866. This is a heavy tick.
        degree = -60
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine31.Parent = canvas
        MeterLine31.BorderWidth = 3
        MeterLine31.BorderColor = Color.Peru
        MeterLine31.StartPoint = New Point(X1, Y1)
        MeterLine31.EndPoint = New Point(X2, Y2)

        Dim MeterLine32 As New LineShape
        degree = -65
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine32.Parent = canvas
        MeterLine32.BorderWidth = 1
        MeterLine32.BorderColor = Color.Peru
        MeterLine32.StartPoint = New Point(X1, Y1)
        MeterLine32.EndPoint = New Point(X2, Y2)

        Dim MeterLine33 As New LineShape
        degree = -70
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine33.Parent = canvas
        MeterLine33.BorderWidth = 1
        MeterLine33.BorderColor = Color.Peru
        MeterLine33.StartPoint = New Point(X1, Y1)
        MeterLine33.EndPoint = New Point(X2, Y2)

        Dim MeterLine34 As New LineShape
        degree = -75
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine34.Parent = canvas
        MeterLine34.BorderWidth = 1
        MeterLine34.BorderColor = Color.Peru
        MeterLine34.StartPoint = New Point(X1, Y1)
        MeterLine34.EndPoint = New Point(X2, Y2)

        Dim MeterLine35 As New LineShape
        degree = -80
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine35.Parent = canvas
        MeterLine35.BorderWidth = 1
        MeterLine35.BorderColor = Color.Peru
        MeterLine35.StartPoint = New Point(X1, Y1)
        MeterLine35.EndPoint = New Point(X2, Y2)

        Dim MeterLine36 As New LineShape
        degree = -85
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine36.Parent = canvas
        MeterLine36.BorderWidth = 1
        MeterLine36.BorderColor = Color.Peru
        MeterLine36.StartPoint = New Point(X1, Y1)
        MeterLine36.EndPoint = New Point(X2, Y2)

        Dim MeterLine37 As New LineShape
        ' At -90 degrees, cos ≈ 0 and sin = -1. This heavy tick points straight down, starting at
        ' Y1 = Y + 150 + r2.
        degree = -90
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine37.Parent = canvas
        MeterLine37.BorderWidth = 3
        MeterLine37.BorderColor = Color.Peru
        MeterLine37.StartPoint = New Point(X1, Y1)
        MeterLine37.EndPoint = New Point(X2, Y2)

        Dim MeterLine38 As New LineShape
        degree = -95
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine38.Parent = canvas
        MeterLine38.BorderWidth = 1
        MeterLine38.BorderColor = Color.Peru
        MeterLine38.StartPoint = New Point(X1, Y1)
        MeterLine38.EndPoint = New Point(X2, Y2)

        Dim MeterLine39 As New LineShape
        degree = -100
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine39.Parent = canvas
        MeterLine39.BorderWidth = 1
        MeterLine39.BorderColor = Color.Peru
        MeterLine39.StartPoint = New Point(X1, Y1)
        MeterLine39.EndPoint = New Point(X2, Y2)

        Dim MeterLine40 As New LineShape
        degree = -105
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine40.Parent = canvas
        MeterLine40.BorderWidth = 1
        MeterLine40.BorderColor = Color.Peru
        MeterLine40.StartPoint = New Point(X1, Y1)
        MeterLine40.EndPoint = New Point(X2, Y2)

        Dim MeterLine41 As New LineShape
        degree = -110
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine41.Parent = canvas
        MeterLine41.BorderWidth = 1
        MeterLine41.BorderColor = Color.Peru
        MeterLine41.StartPoint = New Point(X1, Y1)
        MeterLine41.EndPoint = New Point(X2, Y2)

        Dim MeterLine42 As New LineShape
        degree = -115
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine42.Parent = canvas
        MeterLine42.BorderWidth = 1
        MeterLine42.BorderColor = Color.Peru
        MeterLine42.StartPoint = New Point(X1, Y1)
        MeterLine42.EndPoint = New Point(X2, Y2)

        Dim MeterLine43 As New LineShape
        ' At -120 degrees, cos = -0.5 and sin ≈ -0.866. This heavy tick sits below and to the left
        ' of centre.
        degree = -120
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine43.Parent = canvas
        MeterLine43.BorderWidth = 3
        MeterLine43.BorderColor = Color.Peru
        MeterLine43.StartPoint = New Point(X1, Y1)
        MeterLine43.EndPoint = New Point(X2, Y2)

        Dim MeterLine44 As New LineShape
        degree = -125
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine44.Parent = canvas
        MeterLine44.BorderWidth = 1
        MeterLine44.BorderColor = Color.Peru
        MeterLine44.StartPoint = New Point(X1, Y1)
        MeterLine44.EndPoint = New Point(X2, Y2)

        Dim MeterLine45 As New LineShape
        degree = -130
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine45.Parent = canvas
        MeterLine45.BorderWidth = 1
        MeterLine45.BorderColor = Color.Peru
        MeterLine45.StartPoint = New Point(X1, Y1)
        MeterLine45.EndPoint = New Point(X2, Y2)

        Dim MeterLine46 As New LineShape
        degree = -135
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine46.Parent = canvas
        MeterLine46.BorderWidth = 1
        MeterLine46.BorderColor = Color.Peru
        MeterLine46.StartPoint = New Point(X1, Y1)
        MeterLine46.EndPoint = New Point(X2, Y2)

        Dim MeterLine47 As New LineShape
        degree = -140
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine47.Parent = canvas
        MeterLine47.BorderWidth = 1
        MeterLine47.BorderColor = Color.Peru
        MeterLine47.StartPoint = New Point(X1, Y1)
        MeterLine47.EndPoint = New Point(X2, Y2)

        Dim MeterLine48 As New LineShape
        degree = -145
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine48.Parent = canvas
        MeterLine48.BorderWidth = 1
        MeterLine48.BorderColor = Color.Peru
        MeterLine48.StartPoint = New Point(X1, Y1)
        MeterLine48.EndPoint = New Point(X2, Y2)

        Dim MeterLine49 As New LineShape
        ' At -150 degrees, cos ≈ -0.866 and sin = -0.5. This heavy tick is 30 degrees below the
        ' left-hand horizontal.
        degree = -150
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine49.Parent = canvas
        MeterLine49.BorderWidth = 3
        MeterLine49.BorderColor = Color.Peru
        MeterLine49.StartPoint = New Point(X1, Y1)
        MeterLine49.EndPoint = New Point(X2, Y2)

        Dim MeterLine50 As New LineShape
        degree = -155
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine50.Parent = canvas
        MeterLine50.BorderWidth = 1
        MeterLine50.BorderColor = Color.Peru
        MeterLine50.StartPoint = New Point(X1, Y1)
        MeterLine50.EndPoint = New Point(X2, Y2)

        Dim MeterLine51 As New LineShape
        degree = -160
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine51.Parent = canvas
        MeterLine51.BorderWidth = 1
        MeterLine51.BorderColor = Color.Peru
        MeterLine51.StartPoint = New Point(X1, Y1)
        MeterLine51.EndPoint = New Point(X2, Y2)

        Dim MeterLine52 As New LineShape
        degree = -165
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine52.Parent = canvas
        MeterLine52.BorderWidth = 1
        MeterLine52.BorderColor = Color.Peru
        MeterLine52.StartPoint = New Point(X1, Y1)
        MeterLine52.EndPoint = New Point(X2, Y2)

        Dim MeterLine53 As New LineShape
        degree = -170
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine53.Parent = canvas
        MeterLine53.BorderWidth = 1
        MeterLine53.BorderColor = Color.Peru
        MeterLine53.StartPoint = New Point(X1, Y1)
        MeterLine53.EndPoint = New Point(X2, Y2)

        Dim MeterLine54 As New LineShape
        degree = -175
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine54.Parent = canvas
        MeterLine54.BorderWidth = 1
        MeterLine54.BorderColor = Color.Peru
        MeterLine54.StartPoint = New Point(X1, Y1)
        MeterLine54.EndPoint = New Point(X2, Y2)

        Dim MeterLine55 As New LineShape
        ' At -180 degrees, cos = -1 and sin ≈ 0. This heavy tick lies flat, left of centre,
        ' starting at X1 = X + 150 − r2.
        degree = -180
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine55.Parent = canvas
        MeterLine55.BorderWidth = 3
        MeterLine55.BorderColor = Color.Peru
        MeterLine55.StartPoint = New Point(X1, Y1)
        MeterLine55.EndPoint = New Point(X2, Y2)

        Dim MeterLine56 As New LineShape
        ' At -185 degrees, cos ≈ -0.996 and sin ≈ 0.087, so the ring is now climbing just above
        ' the left-hand horizontal.
        degree = -185
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine56.Parent = canvas
        MeterLine56.BorderWidth = 1
        MeterLine56.BorderColor = Color.Peru
        MeterLine56.StartPoint = New Point(X1, Y1)
        MeterLine56.EndPoint = New Point(X2, Y2)

        Dim MeterLine57 As New LineShape
        degree = -190
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine57.Parent = canvas
        MeterLine57.BorderWidth = 1
        MeterLine57.BorderColor = Color.Peru
        MeterLine57.StartPoint = New Point(X1, Y1)
        MeterLine57.EndPoint = New Point(X2, Y2)

        Dim MeterLine58 As New LineShape
        degree = -195
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine58.Parent = canvas
        MeterLine58.BorderWidth = 1
        MeterLine58.BorderColor = Color.Peru
        MeterLine58.StartPoint = New Point(X1, Y1)
        MeterLine58.EndPoint = New Point(X2, Y2)

        Dim MeterLine59 As New LineShape
        degree = -200
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine59.Parent = canvas
        MeterLine59.BorderWidth = 1
        MeterLine59.BorderColor = Color.Peru
        MeterLine59.StartPoint = New Point(X1, Y1)
        MeterLine59.EndPoint = New Point(X2, Y2)

        Dim MeterLine60 As New LineShape
        degree = -205
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine60.Parent = canvas
        MeterLine60.BorderWidth = 1
        MeterLine60.BorderColor = Color.Peru
        MeterLine60.StartPoint = New Point(X1, Y1)
        MeterLine60.EndPoint = New Point(X2, Y2)

        Dim MeterLine61 As New LineShape
        ' 150 names the same direction as -210, the angle the sequence reaches here. Both give cos
        ' ≈ -0.866 and sin = 0.5, so the 5-degree spacing holds and this heavy tick sits up and to
        ' the left.
        degree = 150
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine61.Parent = canvas
        MeterLine61.BorderWidth = 3
        MeterLine61.BorderColor = Color.Peru
        MeterLine61.StartPoint = New Point(X1, Y1)
        MeterLine61.EndPoint = New Point(X2, Y2)

        Dim MeterLine62 As New LineShape
        ' The sequence resumes with negative angles. -215 gives cos ≈ -0.819 and sin ≈ 0.574.
        degree = -215
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine62.Parent = canvas
        MeterLine62.BorderWidth = 1
        MeterLine62.BorderColor = Color.Peru
        MeterLine62.StartPoint = New Point(X1, Y1)
        MeterLine62.EndPoint = New Point(X2, Y2)

        Dim MeterLine63 As New LineShape
        degree = -220
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine63.Parent = canvas
        MeterLine63.BorderWidth = 1
        MeterLine63.BorderColor = Color.Peru
        MeterLine63.StartPoint = New Point(X1, Y1)
        MeterLine63.EndPoint = New Point(X2, Y2)

        Dim MeterLine64 As New LineShape
        ' At -225 degrees, cos ≈ -0.707 and sin ≈ 0.707, so the tick lies on the diagonal up and
        ' to the left of centre.
        degree = -225
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine64.Parent = canvas
        MeterLine64.BorderWidth = 1
        MeterLine64.BorderColor = Color.Peru
        MeterLine64.StartPoint = New Point(X1, Y1)
        MeterLine64.EndPoint = New Point(X2, Y2)

        Dim MeterLine65 As New LineShape
        degree = -230
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine65.Parent = canvas
        MeterLine65.BorderWidth = 1
        MeterLine65.BorderColor = Color.Peru
        MeterLine65.StartPoint = New Point(X1, Y1)
        MeterLine65.EndPoint = New Point(X2, Y2)

        Dim MeterLine66 As New LineShape
        degree = -235
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine66.Parent = canvas
        MeterLine66.BorderWidth = 1
        MeterLine66.BorderColor = Color.Peru
        MeterLine66.StartPoint = New Point(X1, Y1)
        MeterLine66.EndPoint = New Point(X2, Y2)

        Dim MeterLine67 As New LineShape
        ' 120 names the same direction as -240. Both give cos = -0.5 and sin ≈ 0.866, so this
        ' heavy tick keeps its place in the 5-degree sequence.
        degree = 120
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine67.Parent = canvas
        MeterLine67.BorderWidth = 3
        MeterLine67.BorderColor = Color.Peru
        MeterLine67.StartPoint = New Point(X1, Y1)
        MeterLine67.EndPoint = New Point(X2, Y2)

        Dim MeterLine68 As New LineShape
        ' At -245 degrees, cos ≈ -0.423 and sin ≈ 0.906, on the r7 to r5 span.
        degree = -245
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine68.Parent = canvas
        MeterLine68.BorderWidth = 1
        MeterLine68.BorderColor = Color.Peru
        MeterLine68.StartPoint = New Point(X1, Y1)
        MeterLine68.EndPoint = New Point(X2, Y2)

        Dim MeterLine69 As New LineShape
        degree = -250
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine69.Parent = canvas
        MeterLine69.BorderWidth = 1
        MeterLine69.BorderColor = Color.Peru
        MeterLine69.StartPoint = New Point(X1, Y1)
        MeterLine69.EndPoint = New Point(X2, Y2)

        Dim MeterLine70 As New LineShape
        degree = -255
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine70.Parent = canvas
        MeterLine70.BorderWidth = 1
        MeterLine70.BorderColor = Color.Peru
        MeterLine70.StartPoint = New Point(X1, Y1)
        MeterLine70.EndPoint = New Point(X2, Y2)

        Dim MeterLine71 As New LineShape
        degree = -260
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r3  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r3

        MeterLine71.Parent = canvas
        MeterLine71.BorderWidth = 1
        MeterLine71.BorderColor = Color.Peru
        MeterLine71.StartPoint = New Point(X1, Y1)
        MeterLine71.EndPoint = New Point(X2, Y2)

        Dim MeterLine72 As New LineShape
        ' The last tick, at -265 degrees, points the same way as 95 degrees: cos ≈ -0.087 and sin
        ' ≈ 0.996. That is just left of the top, 5 degrees short of MeterLine1, which closes the
        ' ring.
        degree = -265
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r7  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r7
        X2 = X + 150 + Math.Cos(radian) * r5  '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r5

        MeterLine72.Parent = canvas
        MeterLine72.BorderWidth = 1
        MeterLine72.BorderColor = Color.Peru
        MeterLine72.StartPoint = New Point(X1, Y1)
        MeterLine72.EndPoint = New Point(X2, Y2)

        ' With the ticks done, the angle returns to 0, so the pointer shapes below start out
        ' pointing right along the horizontal.
        degree = 0
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        ' The pointer uses its own radii: r4 for the joint, and r6 for the far end computed next.
        X2 = X + 150 + Math.Cos(radian) * r4 '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r4
        ' X3 and Y3 are used only for the far end of LineShape1.
        X3 = X + 150 + Math.Cos(radian) * r6 '計算値を座標に使用
        Y3 = Y + 150 - Math.Sin(radian) * r6

        ' LineShape2 runs from r2 to r4. LineShape1 starts at the same (X2, Y2), so the two
        ' segments meet at r4 with no gap.
        LineShape2.StartPoint = New Point(X1, Y1)
        LineShape2.EndPoint = New Point(X2, Y2)
        LineShape1.StartPoint = New Point(X2, Y2)
        LineShape1.EndPoint = New Point(X3, Y3)

        ' 2重線です　2番目の線
        degree = 0
        ' The angle is again 0, so X1 to Y2 are recomputed to the values they already hold. This
        ' keeps the block correct even if the earlier angle changes.
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r4 '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r4

        'v1.20e 太さ
        LineShape3.Visible = True
        ' LineShape3 is made visible and styled here, but the end of Load hides it again.
        LineShape3.BorderWidth = 1
        LineShape3.BorderColor = Color.Black

        ' It covers the same r2 to r4 span as LineShape2, drawn one pixel wide in black.
        LineShape3.StartPoint = New Point(X1, Y1)
        LineShape3.EndPoint = New Point(X2, Y2)

        ' 方向指示線です　2番目の線
        degree = 0
        radian = Math.PI * degree / 180

        ' Same span again, at 0 degrees from r2 to r4, this time for LineShape4.
        X1 = X + 150 + Math.Cos(radian) * r2  '計算値を座標に使用
        Y1 = Y + 150 - Math.Sin(radian) * r2
        X2 = X + 150 + Math.Cos(radian) * r4 '計算値を座標に使用
        Y2 = Y + 150 - Math.Sin(radian) * r4

        LineShape4.Visible = True
        LineShape4.BorderWidth = 1
        'v1.20e　色指定
        LineShape4.BorderColor = Color.Red
        ' LineShape4 ends up on the same span as LineShape3, drawn in red.
        LineShape4.StartPoint = New Point(X1, Y1)
        LineShape4.EndPoint = New Point(X2, Y2)

        ' Settings come from SolteVel.INI in the application start-up folder. Every key read here
        ' ends in _2 for this second channel.
        Dim iniFile As New Class1(Application.StartupPath + "\SolteVel.INI")
        ' The name is stored exactly as read. The window title and the device prefix further down
        ' both work from this string.
        strCOMno_2 = iniFile.GetIniString("RS232SET", "RS232PRT_2", Nothing) 'シリアルポートナンバー
        ' Val reads the leading number of the text: "9600" gives 9600, and text that starts with
        ' no digits gives 0.
        intBAURATE_2 = Val(iniFile.GetIniString("RS232SET", "RS232BAU_2", Nothing)) 'シリアルポートボーレイト
        ' Converted by Val the same way, so non-numeric text becomes 0.
        intDATA_2 = Val(iniFile.GetIniString("RS232SET", "RS232DAT_2", Nothing)) 'シリアルポートデータビット
        strPARITY_2 = iniFile.GetIniString("RS232SET", "RS232PARITY_2", Nothing) 'シリアルポートパリティ
        ' Converted by Val. It is then mapped to a stop code below, where only 1 and 2 are
        ' handled.
        intSTOP_2 = Val(iniFile.GetIniString("RS232SET", "RS232STP_2", Nothing)) 'シリアルポートストップビット
        ' Kept as text and compared with "0" to "4" further down.
        strRtype_2 = iniFile.GetIniString("FUN232RT", "RTYPE_2", Nothing) 'ローテタイプ
        ' Kept as text and compared with "1" to "4" further down.
        strRspeed_2 = iniFile.GetIniString("FUN232RT", "RSPEED_2", Nothing) 'ローテスピード
        ' Unlike its neighbours this value is not passed through Val. It is shown in TextBox1
        ' after the rotation type has been applied.
        intPRESET_AZ_2 = iniFile.GetIniString("PRESET", "AZ_2", Nothing) 'プリセットAZ
        ' Sent to the rotator as the VA command near the end of Load.
        intVDET_AZ_2 = Val(iniFile.GetIniString("VDET", "AZ_2", Nothing)) 'ダイヤル由来度数
        ' This correction and the next one are read here but not used inside Load.
        intADJazr_2 = Val(iniFile.GetIniString("ROADJUST", "AZR_2", Nothing)) 'ローテ表示補正時計回り
        intADJazl_2 = Val(iniFile.GetIniString("ROADJUST", "AZL_2", Nothing)) '左回り

        ' The title is set before the \\.\ prefix is added below, so it shows the plain port name,
        ' for example "CH2 SolteVel    COM10".
        Me.Text = "CH2 SolteVel    " + strCOMno_2

        ' Only the exact words even, odd and none are matched. Any other text leaves int3NOPARITY
        ' holding whatever it held before.
        If strPARITY_2 = "even" Then int3NOPARITY = 2
        If strPARITY_2 = "odd" Then int3NOPARITY = 1
        If strPARITY_2 = "none" Then int3NOPARITY = 0
        ' One stop bit becomes code 0 and two stop bits become code 2. Any other number, such as
        ' the 0 that Val gives for a missing key, leaves int3STOP unchanged.
        If intSTOP_2 = 1 Then int3STOP = 0
        If intSTOP_2 = 2 Then int3STOP = 2

        ' Only a name of five characters or more such as COM10 gets the \\.\ prefix. Win32 needs
        ' that device prefix to open ports numbered 10 and above. Four-character names such as COM1
        ' go to Connect unchanged. If RS232PRT_2 yields Nothing, the .Length call throws here.
        If strCOMno_2.Length >= 5 Then
            ' For example, "COM10" becomes "\\.\COM10".
            strCOMno_2 = "\\.\" & strCOMno_2
        End If
        ' A failed Connect shows the message. Load carries on, and at its end the window is
        ' stopped as by 停止, so that the port can be set and 開始 tried again.
        Dim connected As Boolean = obj.Connect(strCOMno_2, intBAURATE_2, intDATA_2, int3NOPARITY, int3STOP)
        ' The result is kept in connected, which is checked again at the very end of Load.
        If connected = False Then
            MsgBox("CH2 シリアルポートの設定をしてください")
        End If
        ' Type 0 is the 360-degree, north-centred mode. The labels read 180, 270, 0, 90, 180
        ' around the dial, and Label35 is blank because this mode has no 450-degree extension. Any
        ' type outside 0 to 4, including a missing key, matches none of these lines and leaves the
        ' flags, mode text and labels as they were.
        If strRtype_2 = "0" Then bo3645_2 = True : bons_2 = True : rdxa_2 = False : strMetxt_2 = "360度 北中心表示モード" : Label30.Text = "180" : Label31.Text = "270" : Label32.Text = "0" : Label33.Text = "90" : Label34.Text = "180" : Label35.Text = ""
        ' Type 1 is the 360-degree, south-centred mode. Its labels count up from 0 to 360, and
        ' bons_2 is False.
        If strRtype_2 = "1" Then bo3645_2 = True : bons_2 = False : rdxa_2 = False : strMetxt_2 = "360度 南中心表示モード" : Label30.Text = "0" : Label31.Text = "90" : Label32.Text = "180" : Label33.Text = "270" : Label34.Text = "360" : Label35.Text = ""
        ' Type 2 is the 450-degree mode with all three flags False. Label35 gets "450" for the
        ' extra quarter turn.
        If strRtype_2 = "2" Then bo3645_2 = False : bons_2 = False : rdxa_2 = False : strMetxt_2 = "450度表示モード" : Label30.Text = "0" : Label31.Text = "90" : Label32.Text = "180" : Label33.Text = "270" : Label34.Text = "360" : Label35.Text = "450"
        ' Type 3 has the same labels as type 2 but sets rdxa_2 True.
        If strRtype_2 = "3" Then bo3645_2 = False : bons_2 = False : rdxa_2 = True : strMetxt_2 = "450度 南中心表示モード" : Label30.Text = "0" : Label31.Text = "90" : Label32.Text = "180" : Label33.Text = "270" : Label34.Text = "360" : Label35.Text = "450"
        ' Type 4 is the 450-degree, north-centred mode with bons_2 and rdxa_2 True. Its labels
        ' start at 180 and wrap through 0, ending at 270.
        If strRtype_2 = "4" Then bo3645_2 = False : bons_2 = True : rdxa_2 = True : strMetxt_2 = "450度 北中心表示モード" : Label30.Text = "180" : Label31.Text = "270" : Label32.Text = "0" : Label33.Text = "90" : Label34.Text = "180" : Label35.Text = "270"
        ' Set after the type, so that TextBox1_TextChanged checks the preset against its range.
        TextBox1.Text = intPRESET_AZ_2
        Nop()
        ' bo3645_2 is True only for types 0 and 1, which send P36. Types 2 to 4 send P45. Both
        ' cases are tested, so exactly one is sent. These commands go out whether or not Connect
        ' succeeded.
        If bo3645_2 = True Then
            obj.Send("P36" + vbCr)
        End If
        If bo3645_2 = False Then
            obj.Send("P45" + vbCr)
        End If
        ' bons_2 is True for types 0 and 4, which send ZN. Types 1 to 3 send ZS.
        If bons_2 = True Then
            obj.Send("ZN" + vbCr) 'v1.20e
        End If
        If bons_2 = False Then
            obj.Send("ZS" + vbCr)
        End If
        ' Each of the four speed checks stands alone. The matching button turns light green and
        ' its X command is sent, and every other button is set light gray. A speed outside 1 to 4
        ' sends no X command and leaves all four buttons gray.
        If strRspeed_2 = "1" Then

            obj.Send("X1" + vbCr)
            Button9.BackColor = Color.LightGreen
        Else
            Button9.BackColor = Color.LightGray
        End If
        If strRspeed_2 = "2" Then

            obj.Send("X2" + vbCr)
            Button10.BackColor = Color.LightGreen
        Else
            Button10.BackColor = Color.LightGray
        End If
        If strRspeed_2 = "3" Then

            obj.Send("X3" + vbCr)
            Button11.BackColor = Color.LightGreen
        Else
            Button11.BackColor = Color.LightGray
        End If
        If strRspeed_2 = "4" Then

            obj.Send("X4" + vbCr)
            Button12.BackColor = Color.LightGreen
        Else
            Button12.BackColor = Color.LightGray
        End If
        ' The & operator turns the number into text, so a value of 5 sends "VA5" followed by a
        ' carriage return.
        obj.Send("VA" & intVDET_AZ_2 & vbCr)

        ' Both timers start only after the port has been opened and the start-up commands sent.
        Timer1.Enabled = True
        Timer2.Enabled = True
        ' Button1, Button13, the settings menu item and both group boxes are switched as for an
        ' open port; a failed Connect switches them back at the end.
        Button1.Enabled = False
        Button13.Enabled = True
        設定ToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = True
        GroupBox3.Enabled = True
        ' Label1 shows the mode text set by the matching type line, or its earlier text if no type
        ' matched.
        Label1.Text = strMetxt_2
        ' Minimum and Maximum are set before Value, so the 0 assigned next lies inside the 0 to
        ' 450 range. A TrackBar throws if Value falls outside that range. The upper limit 450
        ' matches the top of the 450-degree modes.
        TrackBar2.Minimum = 0 'v1.34
        TrackBar2.Maximum = 450 'v1.34
        TrackBar2.Value = 0

        ' LineShape3 and LineShape4 were made visible while they were being placed, and both leave
        ' Load hidden.
        LineShape3.Visible = False
        LineShape4.Visible = False
        ' Called last, with Load's own sender and e, so the stop handler acts on the controls
        ' after all the enabling above.
        If connected = False Then Button13_Click(sender, e)
    End Sub


End Class
