' Drives a channel-2 azimuth dial over the serial link held in obj. Button1 reads port and mode
' settings from SolteVel.INI, connects, sends the setup commands and then starts Timer1, which
' polls the position with "C2" and redraws the needle, the over-range indicator and TrackBar2.
' Timer2 tracks the mouse around the same dial centre at (X+150, Y+150) and leaves its last
' bearing in Md. A click on OvalShape3 turns that bearing into a preset target, adjusts it by the
' stored right or left offsets and sends it as an "M" command. The mode string strRtype_2, loaded
' in Button1, decides the scale labels, the 360 or 450 range and whether readings are shifted by
' 180 degrees, so the other handlers rely on Button1 having run.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Form8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Polls the device once per tick and redraws from the reply. On Error Resume Next makes any
    ''' failing statement, such as a read error or a TrackBar value outside its range, fall through
    ''' to the next one, so the timer keeps running.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        'タイマーイベント------------------ RS232相互通信部　相互通信は常に行う
        obj.Send("C2" & vbCr)
        obj.Read(str1)
        ' The reply is expected to hold "AZ=" at characters 5 to 7, followed by three digits.
        ' Leading zeros are stripped, so "045" becomes "45" and "000" becomes "0". A reply without
        ' that marker leaves the dial untouched but still counts as a successful read below.
        If Mid(str1, 5, 3) = "AZ=" Then
            strC2_AZ_2 = Mid(str1, 8, 3)
            If Mid(str1, 8, 1) = "0" Then
                strC2_AZ_2 = Mid(str1, 9, 2) '01
                If Mid(str1, 8, 2) = "00" Then
                    strC2_AZ_2 = Mid(str1, 10, 1) '0001
                End If
            End If

            ' In mode 4 the raw reading is kept in intC2_AZ_BK_2 and the displayed value is
            ' shifted by 180 degrees: 30 shows 210, 200 shows 20 and 400 shows 220, while readings
            ' above 450 show 270 and negative ones show 0. strC2_AZ_2 then holds the shifted value
            ' too, and Button16 later reads it.
            If strRtype_2 = "4" Then

                If IsNumeric(strC2_AZ_2) Then
                    intC2_AZ_2 = CInt(strC2_AZ_2)
                    intC2_AZ_BK_2 = intC2_AZ_2
                    If 0 <= intC2_AZ_2 And 180 >= intC2_AZ_2 Then
                        intC2_AZ_2 = intC2_AZ_2 + 180
                    ElseIf 180 < intC2_AZ_2 And 360 >= intC2_AZ_2 Then
                        intC2_AZ_2 = intC2_AZ_2 - 180
                    ElseIf 360 < intC2_AZ_2 And 450 >= intC2_AZ_2 Then
                        intC2_AZ_2 = intC2_AZ_2 - 180
                    ElseIf 450 < intC2_AZ_2 Then
                        intC2_AZ_2 = 270
                    ElseIf 0 > intC2_AZ_2 Then
                        intC2_AZ_2 = 0
                    End If
                    strC2_AZ_2 = intC2_AZ_2
                    Label3.Text = strC2_AZ_2 & "°"
                End If
            Else : Label3.Text = strC2_AZ_2 & "°"

            End If
            ' Val reads the leading number of the label and stops at the degree sign, so the
            ' needle follows whatever is displayed.
            PB_AZ_deg_2 = Val(Label3.Text)
            ' Turns a compass bearing, measured clockwise from the top, into a math angle measured
            ' counter-clockwise from the right. Y is subtracted because screen Y grows downward.
            ' For a bearing of 90, degree is 0, so the points lie straight to the right of the
            ' centre.
            degree = 90 - PB_AZ_deg_2
            radian = Math.PI * degree / 180

            ' Three points lie on the same ray at radii r8, r4 and r6. LineShape2 spans r8 to r4
            ' and LineShape1 continues from r4 to r6, so the two segments form one needle.
            X1 = X + 150 + Math.Cos(radian) * r8
            Y1 = Y + 150 - Math.Sin(radian) * r8
            X2 = X + 150 + Math.Cos(radian) * r4
            Y2 = Y + 150 - Math.Sin(radian) * r4
            X3 = X + 150 + Math.Cos(radian) * r6
            Y3 = Y + 150 - Math.Sin(radian) * r6

            LineShape2.StartPoint = New System.Drawing.Point(X1, Y1)
            LineShape2.EndPoint = New System.Drawing.Point(X2, Y2)
            LineShape1.StartPoint = New System.Drawing.Point(X2, Y2)
            LineShape1.EndPoint = New System.Drawing.Point(X3, Y3)
            ' The indicator turns red in the overlap past 360. Modes 0 to 3 test the displayed
            ' value, while mode 4 tests the raw reading because its display was shifted.
            If strRtype_2 = "0" Or strRtype_2 = "1" Or strRtype_2 = "2" Or strRtype_2 = "3" Then

                If PB_AZ_deg_2 > 360 Then RectangleShape1.FillColor = Color.Red Else RectangleShape1.FillColor = Color.Maroon
            End If
            If strRtype_2 = "4" Then

                If intC2_AZ_BK_2 > 360 Then RectangleShape1.FillColor = Color.Red Else RectangleShape1.FillColor = Color.Maroon
            End If
            If bons_2 Then S2n(PB_AZ_deg_2)
            ' The bar receives at most 450. Mode 4 feeds it the raw reading, clamped the same way,
            ' rather than the shifted value.
            If PB_AZ_deg_2 > 450 Then PB_AZ_deg_2 = 450
            If strRtype_2 = "0" Or strRtype_2 = "1" Or strRtype_2 = "2" Or strRtype_2 = "3" Then
                TrackBar2.Value = PB_AZ_deg_2
            End If
            If strRtype_2 = "4" Then
                If intC2_AZ_BK_2 > 450 Then intC2_AZ_BK_2 = 450
                TrackBar2.Value = intC2_AZ_BK_2
            End If

        End If
        ' A nonempty read resets the counter to 10, so the error text appears only after eleven
        ' empty reads in a row and clears on the next reply.
        If str1 = "" Then
            intERRcount = intERRcount - 1
            If intERRcount < 0 Then
                Label5.Text = "CH2 RS-232C read ERR"

            End If
        Else
            Label5.Text = ""
            intERRcount = 10
        End If
        ' Clearing str1 makes the next tick's emptiness check depend only on that tick's read.
        str1 = ""

    End Sub

    ''' <summary>
    ''' Converts the cursor position into a compass bearing Md around the dial centre, measured
    ''' clockwise from the top, in the range 0 up to 360.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        'MousePTR & Shapeの動き
        Dim f As Point = System.Windows.Forms.Cursor.Position
        Dim client_p As Point = Me.PointToClient(f)
        Dim mouseX As Integer = client_p.X
        Dim mouseY As Integer = client_p.Y
        MRX = mouseX - X - 150
        MRY = mouseY - Y - 150
        Mr = Math.Sqrt(MRX ^ 2 + MRY ^ 2)
        ' At the very centre there is no bearing; the last one stays.
        If Mr = 0 Then Exit Sub
        ' Below the centre the bearing is acos(MRX/Mr)+90. Straight right gives 0+90 = 90,
        ' straight down gives 90+90 = 180 and straight left gives 180+90 = 270.
        If MRY >= 0 Then
            Md = MRX / Mr
            Md = Math.Acos(Md) / (Math.PI / 180)
            Md = Md + 90
        End If
        ' In the upper right quarter asin(MRX/Mr) alone is used, so straight up gives 0 and
        ' up-right at 45 degrees gives 45.
        If MRX >= 0 And MRY < 0 Then
            Md = MRX / Mr
            Md = Math.Asin(Md) / (Math.PI / 180)
        End If
        ' In the upper left quarter asin is negative, so 360 is added; up-left at 45 degrees gives
        ' -45+360 = 315.
        If MRY < 0 And MRX < 0 Then
            Md = MRX / Mr
            Md = Math.Asin(Md) / (Math.PI / 180)
            Md = Md + 360
        End If
        degree = 90 - Md
        radian = Math.PI * degree / 180
        X1 = X + 150 + Math.Cos(radian) * r8
        Y1 = Y + 150 - Math.Sin(radian) * r8
        X2 = X + 150 + Math.Cos(radian) * r4
        Y2 = Y + 150 - Math.Sin(radian) * r4
        ' Inside radius 125, the black pointer LineShape3 follows the mouse and Label22 shows the
        ' bearing rounded half away from zero. Outside that radius, both the pointer and the red
        ' preset marker LineShape4 are hidden, so the marker disappears as soon as the mouse
        ' leaves the dial.
        If Mr < 125 Then
            LineShape3.Visible = True
            LineShape3.BorderWidth = 1
            LineShape3.BorderColor = Color.Black

            LineShape3.StartPoint = New System.Drawing.Point(X1, Y1)
            LineShape3.EndPoint = New System.Drawing.Point(X2, Y2)
            Label22.Text = Math.Round(Md, MidpointRounding.AwayFromZero)
        Else
            LineShape3.Visible = False
            LineShape4.Visible = False
            Label22.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Validates the typed preset and stores it in intPRESET_AZ_2 and under PRESET/AZ_2 in the INI
    ''' file. Calling Clear inside this handler raises TextChanged again with empty text, which is
    ''' caught without a message, so a rejected entry ends up stored as 0.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim hikaku As Integer

        ' Empty or non-numeric text leaves hikaku at 0.
        Try
            hikaku = CInt(TextBox1.Text)
        Catch ex As Exception
            If TextBox1.Text <> "" Then
                MsgBox("数字以外は入力できません。")
            End If
            With TextBox1
                .Clear()
                .Focus()
            End With
        End Try

        ' The limit follows the range chosen in Button1: 360 when bo3645_2 is set (modes 0 and 1)
        ' and 450 otherwise. The limit value itself is accepted.
        If bo3645_2 = True Then
            If hikaku > 360 Then
                MsgBox("360以上は入力できません。")
                With TextBox1
                    .Clear()
                    .Focus()
                End With
                Exit Sub
            End If
        Else
            If hikaku > 450 Then
                MsgBox("450以上は入力できません。")
                With TextBox1
                    .Clear()
                    .Focus()
                End With
                Exit Sub
            End If
        End If
        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")
        intPRESET_AZ_2 = hikaku
        c.SetIniString("PRESET", "AZ_2", CStr(intPRESET_AZ_2))
    End Sub

    ''' <summary>
    ''' Connects with the settings from SolteVel.INI and sends the mode setup. Closing obj first
    ''' lets this button reconnect after a stop. Device commands go out only after Connect succeeds,
    ''' and Timer1 is enabled after them, so the first poll follows the setup.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        obj.Close()
        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")
        strCOMno_2 = c.GetIniString("RS232SET", "RS232PRT_2", Nothing)
        intBAURATE_2 = Val(c.GetIniString("RS232SET", "RS232BAU_2", Nothing))
        intDATA_2 = Val(c.GetIniString("RS232SET", "RS232DAT_2", Nothing))
        strPARITY_2 = c.GetIniString("RS232SET", "RS232PARITY_2", Nothing)
        intSTOP_2 = Val(c.GetIniString("RS232SET", "RS232STP_2", Nothing))
        strRtype_2 = c.GetIniString("FUN232RT", "RTYPE_2", Nothing)
        strRspeed_2 = c.GetIniString("FUN232RT", "RSPEED_2", Nothing)
        intPRESET_AZ_2 = c.GetIniString("PRESET", "AZ_2", Nothing)
        intVDET_AZ_2 = Val(c.GetIniString("VDET", "AZ_2", Nothing))
        intADJazr_2 = Val(c.GetIniString("ROADJUST", "AZR_2", Nothing))
        intADJazl_2 = Val(c.GetIniString("ROADJUST", "AZL_2", Nothing))

        Me.Text = "CH2 SolteVel    " & strCOMno_2
        ' A parity or stop-bit value other than those listed leaves int3NOPARITY or int3STOP at
        ' whatever it held before. Stop bits 1 and 2 map to codes 0 and 2.
        If strPARITY_2 = "even" Then int3NOPARITY = 2
        If strPARITY_2 = "odd" Then int3NOPARITY = 1
        If strPARITY_2 = "none" Then int3NOPARITY = 0
        If intSTOP_2 = 1 Then int3STOP = 0
        If intSTOP_2 = 2 Then int3STOP = 2
        ' A name of five characters or more such as COM10 gets the \\.\ prefix. Names COM1 to COM9
        ' pass unchanged.
        If strCOMno_2.Length >= 5 Then strCOMno_2 = "\\.\" & strCOMno_2
        ' On failure the handler returns before the timer and the group boxes are enabled, so the
        ' form stays in its disconnected state.
        If obj.Connect(strCOMno_2, intBAURATE_2, intDATA_2, int3NOPARITY, int3STOP) = False Then
            MsgBox("CH2 RS-232C Not Connected")
            Exit Sub
        End If
        ' Each mode sets the flags the rest of the form reads. bo3645_2 picks the 360 or 450
        ' range, which sets both P36/P45 and the TextBox1 limit. bons_2 picks ZN or ZS and decides
        ' whether Timer1 calls S2n. Labels 30 to 35 form the dial scale. A strRtype_2 outside 0 to
        ' 4 leaves the flags and labels from the previous connection.
        If strRtype_2 = "0" Then
            bo3645_2 = True
            bons_2 = True
            rdxa_2 = False
            strMetxt_2 = "360度 北中心表示モード"
            Label30.Text = "180"
            Label31.Text = "270"
            Label32.Text = "0"
            Label33.Text = "90"
            Label34.Text = "180"
            Label35.Text = ""

        End If
        If strRtype_2 = "1" Then
            bo3645_2 = True
            bons_2 = False
            rdxa_2 = False
            strMetxt_2 = "360度 南中心表示モード"
            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label34.Text = "360"
            Label35.Text = ""

        End If
        If strRtype_2 = "2" Then

            bo3645_2 = False
            bons_2 = False
            rdxa_2 = False
            strMetxt_2 = "450度表示モード"
            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label34.Text = "360"
            Label35.Text = "450"
        End If
        If strRtype_2 = "3" Then
            bo3645_2 = False
            bons_2 = False
            rdxa_2 = True
            strMetxt_2 = "450度 南中心表示モード"
            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label35.Text = "450"
            Label34.Text = "360"

        End If
        ' Mode 4 is the one whose readings Timer1 shifts by 180 degrees, which matches its scale
        ' of 180, 270, 0, 90, 180, 270.
        If strRtype_2 = "4" Then

            bo3645_2 = False
            bons_2 = True
            rdxa_2 = True
            strMetxt_2 = "450度 北中心表示モード"
            Label30.Text = "180"
            Label31.Text = "270"
            Label32.Text = "0"
            Label33.Text = "90"
            Label34.Text = "180"
            Label35.Text = "270"
        End If
        MsgBox("設定内容を読み込みます。")

        Nop()

        ' Exactly one command of each pair is sent, because each flag is either True or False.
        If bo3645_2 = True Then
            obj.Send("P36" & vbCr)
        End If
        If bo3645_2 = False Then
            obj.Send("P45" & vbCr)
        End If

        If bons_2 = True Then
            obj.Send("ZN" & vbCr)
        End If
        If bons_2 = False Then
            obj.Send("ZS" & vbCr)
        End If

        ' Only the speed matching RSPEED_2 is sent and highlighted. Any other value sends no X
        ' command and leaves all four buttons grey.
        If strRspeed_2 = "1" Then
            obj.Send("X1" & vbCr)
            Button9.BackColor = Color.LightGreen
        Else

            Button9.BackColor = Color.LightGray
        End If

        If strRspeed_2 = "2" Then
            obj.Send("X2" & vbCr)
            Button10.BackColor = Color.LightGreen
        Else

            Button10.BackColor = Color.LightGray
        End If
        If strRspeed_2 = "3" Then
            obj.Send("X3" & vbCr)
            Button11.BackColor = Color.LightGreen
        Else

            Button11.BackColor = Color.LightGray
        End If
        If strRspeed_2 = "4" Then
            obj.Send("X4" & vbCr)
            Button12.BackColor = Color.LightGreen
        Else

            Button12.BackColor = Color.LightGray
        End If

        ' VA is followed by the number read from VDET/AZ_2.
        obj.Send("VA" & intVDET_AZ_2 & vbCr)
        Timer1.Enabled = True

        Button1.Enabled = False
        Button13.Enabled = True
        設定ToolStripMenuItem.Enabled = False

        GroupBox1.Enabled = True
        GroupBox3.Enabled = True
        GroupBox4.Enabled = True


        Label1.Text = strMetxt_2
    End Sub

    ''' <summary>
    ''' Stops polling before sending A, E and S, so no C2 query interleaves with these commands. It
    ''' then closes the port and restores the disconnected controls.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Timer1.Enabled = False
        obj.Send("A" & vbCr)
        obj.Send("E" & vbCr)
        obj.Send("S" & vbCr)
        obj.Close()

        Button1.Enabled = True
        Button13.Enabled = False
        設定ToolStripMenuItem.Enabled = True

        GroupBox1.Enabled = False
        GroupBox3.Enabled = False
        GroupBox4.Enabled = False

    End Sub

    ''' <summary>
    ''' Me.Close raises Closed, so Form8_Closed repeats the menu re-enable and obj.Close after this
    ''' handler.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmForm1 = Opener
        frmForm1.CH2ToolStripMenuItem.Enabled = True
        obj.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing by any route re-enables the CH2 menu item on the form in Opener and closes the port.
    ''' </summary>
    Private Sub Form8_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        frmForm1 = Opener
        frmForm1.CH2ToolStripMenuItem.Enabled = True
        obj.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        obj.Send("L" & vbCr)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        obj.Send("R" & vbCr)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        obj.Send("A" & vbCr)
    End Sub

    ''' <summary>
    ''' Stores speed level 1 under FUN232RT/RSPEED_2, so the next connect in Button1 resends it. The
    ''' button then highlights only itself and sends the matching X command at once; the other three
    ''' speed buttons work the same way.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")
        c.SetIniString("FUN232RT", "RSPEED_2", "1")
        Button9.BackColor = Color.LightGreen
        Button10.BackColor = Color.LightGray
        Button11.BackColor = Color.LightGray
        Button12.BackColor = Color.LightGray
        obj.Send("X1" & vbCr)
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")
        c.SetIniString("FUN232RT", "RSPEED_2", "2")
        Button9.BackColor = Color.LightGray
        Button10.BackColor = Color.LightGreen
        Button11.BackColor = Color.LightGray
        Button12.BackColor = Color.LightGray
        obj.Send("X2" & vbCr)
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")
        c.SetIniString("FUN232RT", "RSPEED_2", "3")
        Button9.BackColor = Color.LightGray
        Button10.BackColor = Color.LightGray
        Button11.BackColor = Color.LightGreen
        Button12.BackColor = Color.LightGray
        obj.Send("X3" & vbCr)
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")
        c.SetIniString("FUN232RT", "RSPEED_2", "4")
        Button9.BackColor = Color.LightGray
        Button10.BackColor = Color.LightGray
        Button11.BackColor = Color.LightGray
        Button12.BackColor = Color.LightGreen
        obj.Send("X4" & vbCr)
    End Sub

    ''' <summary>
    ''' Takes the current reading as the preset. In mode 4, strC2_AZ_2 holds the shifted display
    ''' value, not the raw one. When the text changes, setting TextBox1.Text raises TextChanged,
    ''' which validates the value and writes it to the INI file again.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")

        intPRESET_AZ_2 = Val(strC2_AZ_2)
        c.SetIniString("PRESET", "AZ_2", CStr(intPRESET_AZ_2))
        intPRESET_AZ_2 = c.GetIniString("PRESET", "AZ_2", Nothing)
        TextBox1.Text = intPRESET_AZ_2
    End Sub

    ''' <summary>
    ''' Turns the last bearing left by Timer2 into a preset target. It draws the red marker
    ''' LineShape4 at Md, adjusts the target by the stored offsets and sends it to the device.
    ''' </summary>
    Private Sub OvalShape3_Click(sender As Object, e As EventArgs) Handles OvalShape3.Click

        degree = 90 - Md
        radian = Math.PI * degree / 180

        X1 = X + 150 + Math.Cos(radian) * r8
        Y1 = Y + 150 - Math.Sin(radian) * r8
        X2 = X + 150 + Math.Cos(radian) * r4
        Y2 = Y + 150 - Math.Sin(radian) * r4

        LineShape4.Visible = True
        LineShape4.BorderWidth = 1
        LineShape4.BorderColor = Color.Red

        LineShape4.StartPoint = New System.Drawing.Point(X1, Y1)
        LineShape4.EndPoint = New System.Drawing.Point(X2, Y2)
        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")
        Console.WriteLine(Math.Round(Md, 0, MidpointRounding.AwayFromZero))
        intPRESET_AZ_2 = Md
        Dim PRE_AZ As Integer

        ' strRtype_2 is compared with a number here, so the string is converted numerically. In
        ' modes 0 and 4, both the current reading and the target are folded before comparing:
        ' values 0 to 179 gain 180 and values 180 to 359 come back unchanged. For example, a
        ' current reading of 30 and a target of 200 become 210 and 200, so the left offset is
        ' added. PB_AZ_deg_2 itself stays changed until Timer1 overwrites it.
        If strRtype_2 = 0 Then
            PRE_AZ = intPRESET_AZ_2
            If PB_AZ_deg_2 > 179 Then PB_AZ_deg_2 = PB_AZ_deg_2 - 180
            If PRE_AZ > 179 Then PRE_AZ = PRE_AZ - 180
            If PB_AZ_deg_2 < 180 Then PB_AZ_deg_2 = PB_AZ_deg_2 + 180
            If PRE_AZ < 180 Then PRE_AZ = PRE_AZ + 180
            ' A folded target above the folded reading gets the right offset intADJazr_2, and one
            ' below gets the left offset intADJazl_2. The result is capped to 0 to 360, and equal
            ' values get no offset.
            If PRE_AZ > PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2
                If intPRESET_AZ_2 > 360 Then
                    intPRESET_AZ_2 = 360
                End If
            End If
            If PRE_AZ < PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
        End If

        ' Modes 1 to 3 compare the target with the displayed reading directly. Mode 1 caps the
        ' target at 360, and modes 2 and 3 cap it at 450.
        If strRtype_2 = 1 Then
            If intPRESET_AZ_2 > PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2
                If intPRESET_AZ_2 > 360 Then
                    intPRESET_AZ_2 = 360
                End If
            End If
            If intPRESET_AZ_2 < PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
        End If

        If strRtype_2 = 2 Then
            If intPRESET_AZ_2 > PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2
                If intPRESET_AZ_2 > 450 Then
                    intPRESET_AZ_2 = 450
                End If
            End If
            If intPRESET_AZ_2 < PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
        End If

        If strRtype_2 = 3 Then
            If intPRESET_AZ_2 > PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2
                If intPRESET_AZ_2 > 450 Then
                    intPRESET_AZ_2 = 450
                End If
            End If
            If intPRESET_AZ_2 < PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
        End If
        ' Mode 4 folds and adjusts the target as mode 0 does, then maps it back to the device's
        ' frame. A target of 200 becomes -160 and then 20, and 90 stays 90 and then becomes 270.
        ' This matches Timer1, which shows a raw 20 as 200.
        If strRtype_2 = 4 Then

            PRE_AZ = intPRESET_AZ_2
            If PB_AZ_deg_2 > 179 Then PB_AZ_deg_2 = PB_AZ_deg_2 - 180
            If PRE_AZ > 179 Then PRE_AZ = PRE_AZ - 180
            If PB_AZ_deg_2 < 180 Then PB_AZ_deg_2 = PB_AZ_deg_2 + 180
            If PRE_AZ < 180 Then PRE_AZ = PRE_AZ + 180
            If PRE_AZ > PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2
                If intPRESET_AZ_2 > 360 Then
                    intPRESET_AZ_2 = 360
                End If
            End If
            If PRE_AZ < PB_AZ_deg_2 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
            If intPRESET_AZ_2 > 179 Then intPRESET_AZ_2 = intPRESET_AZ_2 - 360
            If intPRESET_AZ_2 < 180 Then intPRESET_AZ_2 = intPRESET_AZ_2 + 180
        End If

        ' The target is sent as three digits, so 7 becomes "007" and 45 becomes "045". A longer
        ' string ends the handler without sending anything. "S" is sent first, followed by "M",
        ' the digits and a carriage return as one command line.
        strPRESET_AZ_2 = intPRESET_AZ_2
        If Len(strPRESET_AZ_2) = 1 Then strPRESET_AZ_2 = "00" + strPRESET_AZ_2
        If Len(strPRESET_AZ_2) = 2 Then strPRESET_AZ_2 = "0" + strPRESET_AZ_2
        If Len(strPRESET_AZ_2) > 3 Then Exit Sub
        obj.Send("S" & vbCr)
        obj.Send("M")
        obj.Send(strPRESET_AZ_2)
        obj.Send(vbCr)
    End Sub

End Class
