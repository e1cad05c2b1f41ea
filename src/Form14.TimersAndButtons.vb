' Drives the form for one serial channel of a rotator. Button1 reads the port and rotor settings
' from SolteVel.INI, connects, sends the mode and speed commands, then starts Timer1. Each Timer1
' tick sends "C2", reads the azimuth after "AZ=", maps it for the rotor type and redraws the
' pointer lines, the range box and TrackBar2. Timer2 turns the mouse position around the dial
' centre into a bearing Md, and clicking OvalShape3 sends Md as a three-digit "M" target. The
' handlers share fields such as strRtype_3, PB_AZ_deg_3, Md and intPRESET_AZ_3, so a click uses
' whatever the last ticks of both timers left there.
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class Form14
    Inherits Form

#Region "タイマー"

    'Read timer
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Any runtime error in a statement is ignored and execution goes on with the next one, so
        ' every tick still reaches the error counter at the end.
        On Error Resume Next

        ' One command and one read per tick. The reply lands in str1, which the end of the
        ' previous tick left empty.
        obj.Send("C2" & vbCr)
        obj.Read(str1)

        ' Mid is 1-based. Characters 5 to 7 must be "AZ=" and the three azimuth digits are at 8 to
        ' 10. Any other reply skips all drawing but still counts as a successful read below.
        If Mid(str1, 5, 3) = "AZ=" Then

            ' Leading zeros are stripped, so "045" becomes "45", "005" becomes "5" and "123" stays
            ' unchanged.
            strC2_AZ_3 = Mid(str1, 8, 3)
            If Mid(str1, 8, 1) = "0" Then
                strC2_AZ_3 = Mid(str1, 9, 2)
                If Mid(str1, 8, 2) = "00" Then
                    strC2_AZ_3 = Mid(str1, 10, 1)
                End If

            End If

            ' For type 4 the raw reading is shifted by 180 so the dial is centred on north: 90
            ' becomes 270, 200 becomes 20, 400 becomes 220. Values above 450 are pinned to 270 and
            ' negatives to 0. The unshifted value is kept in intC2_AZ_BK_3 for the range colour
            ' and the trackbar.
            If strRtype_3 = "4" Then
                ' Non-numeric digits leave Label3 unchanged, so the pointer is redrawn at the
                ' previous value.
                If IsNumeric(strC2_AZ_3) Then
                    intC2_AZ_3 = CInt(strC2_AZ_3)
                    intC2_AZ_BK_3 = intC2_AZ_3

                    If (0 <= intC2_AZ_3) And (180 >= intC2_AZ_3) Then
                        intC2_AZ_3 = intC2_AZ_3 + 180
                    ElseIf (180 < intC2_AZ_3) And (360 >= intC2_AZ_3) Then
                        intC2_AZ_3 = intC2_AZ_3 - 180
                    ElseIf (360 < intC2_AZ_3) And (450 >= intC2_AZ_3) Then
                        intC2_AZ_3 = intC2_AZ_3 - 180
                    ElseIf 450 < intC2_AZ_3 Then
                        intC2_AZ_3 = 270
                    ElseIf 0 > intC2_AZ_3 Then
                        intC2_AZ_3 = 0
                    End If

                    ' Overwrites strC2_AZ_3 with the shifted value, which is the value Button16
                    ' later saves as the preset.
                    strC2_AZ_3 = intC2_AZ_3
                    Label3.Text = strC2_AZ_3 & "°"
                End If
            Else
                ' Types 0 to 3 show the stripped digits as read.
                Label3.Text = strC2_AZ_3 & "°"
            End If

            '角度で計算
            PB_AZ_deg_3 = Val(Label3.Text)

            ' Converts a compass bearing (clockwise from up) into a math angle (counter-clockwise
            ' from the right), with (Me.X+150, Me.Y+150) as the dial centre. Screen Y grows
            ' downward, so the sine is subtracted. Example: bearing 90 gives degree 0, so X1 =
            ' Me.X+150+r8 and Y1 = Me.Y+150.
            degree = 90 - PB_AZ_deg_3
            radian = Math.PI * degree / 180.0
            X1 = Me.X + 150 + (Math.Cos(radian) * r8)
            Y1 = Me.Y + 150 - (Math.Sin(radian) * r8)
            X2 = Me.X + 150 + (Math.Cos(radian) * r4)
            Y2 = Me.Y + 150 - (Math.Sin(radian) * r4)
            X3 = Me.X + 150 + (Math.Cos(radian) * r6)
            Y3 = Me.Y + 150 - (Math.Sin(radian) * r6)

            ' Both lines lie on the same bearing: LineShape2 runs from radius r8 to r4 and
            ' LineShape1 from r4 to r6, so together they draw one pointer in two segments.
            Me.LineShape2.StartPoint = New Point(X1, Y1)
            Me.LineShape2.EndPoint = New Point(X2, Y2)
            Me.LineShape1.StartPoint = New Point(X2, Y2)
            Me.LineShape1.EndPoint = New Point(X3, Y3)

            ' The box turns red once the reading passes 360, which is the part of the range beyond
            ' one full turn. Type 4 tests the raw reading because its displayed value has been
            ' shifted.
            If strRtype_3 = "0" Or strRtype_3 = "1" Or strRtype_3 = "2" Or strRtype_3 = "3" Then
                If PB_AZ_deg_3 > 360 Then
                    RectangleShape1.FillColor = Color.Red
                Else
                    RectangleShape1.FillColor = Color.Maroon
                End If
            End If
            If strRtype_3 = "4" Then
                If intC2_AZ_BK_3 > 360 Then
                    RectangleShape1.FillColor = Color.Red
                Else
                    RectangleShape1.FillColor = Color.Maroon
                End If
            End If

            ' bons_3 is set True only for types 0 and 4 in Button1.
            If bons_3 = True Then
                S2n(PB_AZ_deg_3)
            End If

            ' This cap changes the shared PB_AZ_deg_3 itself, and OvalShape3_Click compares its
            ' target against that value.
            If PB_AZ_deg_3 > 450 Then
                PB_AZ_deg_3 = 450
            End If

            ' Types 0 to 3 move the trackbar by the displayed value, while type 4 moves it by the
            ' raw reading, also capped at 450.
            If strRtype_3 = "0" Or strRtype_3 = "1" Or strRtype_3 = "2" Or strRtype_3 = "3" Then
                TrackBar2.Value = PB_AZ_deg_3
            End If

            If strRtype_3 = "4" Then
                If intC2_AZ_BK_3 > 450 Then
                    intC2_AZ_BK_3 = 450
                End If
                TrackBar2.Value = intC2_AZ_BK_3
            End If

        End If

        ' Any non-empty reply resets the counter to 10. Each empty one lowers it by 1, so starting
        ' from 10 the error text appears on the eleventh empty read in a row (the counter is then
        ' -1).
        If str1 = "" Then

            intERRcount = intERRcount - 1

            If intERRcount < 0 Then

                Label5.Text = "CH3 RS-232C read ERR"

            End If

        Else

            Label5.Text = ""
            intERRcount = 10

        End If

        ' Clearing str1 makes a Read that fails on the next tick leave it empty, so the failure
        ' counts as an error instead of reusing the old reply.
        str1 = ""

    End Sub

    'Mouse location timer
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        Dim pos As Point = Cursor.Position   ' スクリーンのマウス座標を取得
        Dim posClient As Point = Me.PointToClient(pos) ' フォーム上のマウス座標に変換

        Dim MouseX As Integer = posClient.X      ' マウス座標を取得 
        Dim MouseY As Integer = posClient.Y

        ' Offsets are measured from the same dial centre Timer1 draws around. MRY is positive
        ' below the centre.
        MRX = (MouseX - Me.X - 150)
        MRY = (MouseY - Me.Y - 150)

        Mr = Math.Sqrt(MRX ^ 2 + MRY ^ 2)   '半径Rを求める
        ' At the very centre there is no bearing; the last one stays.
        If Mr = 0 Then Exit Sub

        ' Lower half (MRY >= 0) uses acos plus 90: a point to the right gives 0+90=90, straight
        ' down gives 90+90=180, to the left gives 180+90=270, and down-left (-50,50) gives
        ' 135+90=225.
        If MRY >= 0 Then

            Md = MRX / Mr     'cosθを求める
            Md = Math.Acos(Md) / (Math.PI / 180)	'radian to degree
            Md = Md + 90.0
        End If

        ' Upper right uses asin directly: straight up (0,-50) gives 0 and a point at 45° gives 45.
        If MRX >= 0 And MRY < 0 Then

            Md = MRX / Mr     'sinθを求める
            Md = Math.Asin(Md) / (Math.PI / 180)	' radian to degree
        End If

        ' Upper left gives a negative asin, so adding 360 wraps it: (-50,-50) gives -45+360=315.
        If MRY < 0 And MRX < 0 Then

            Md = MRX / Mr     'sinθを求める
            Md = Math.Asin(Md) / (Math.PI / 180)	' radian to degree
            Md = Md + 360.0
        End If

        ' The same projection as in Timer1, drawing only the r8-to-r4 segment for the hover
        ' preview.
        degree = 90 - Md
        radian = Math.PI * degree / 180.0
        X1 = Me.X + 150 + (Math.Cos(radian) * r8)
        Y1 = Me.Y + 150 - (Math.Sin(radian) * r8)
        X2 = Me.X + 150 + (Math.Cos(radian) * r4)
        Y2 = Me.Y + 150 - (Math.Sin(radian) * r4)

        ' The preview and its bearing label show only within radius 125 of the centre. Further out
        ' both the preview and the red target marker LineShape4 are hidden, but Md is still
        ' updated.
        If Mr < 125 Then		 'mouse move circle


            Me.LineShape3.Visible = True
            Me.LineShape3.BorderWidth = 1
            Me.LineShape3.BorderColor = Color.Black
            Me.LineShape3.StartPoint = New Point(X1, Y1)
            Me.LineShape3.EndPoint = New Point(X2, Y2)
            ' Rounds halves away from zero, so 44.5 shows as 45.
            Me.Label22.Text = Math.Round(Md, MidpointRounding.AwayFromZero)

        Else

            Me.LineShape3.Visible = False
            Me.LineShape4.Visible = False
            Me.Label22.Text = ""

        End If

    End Sub


#End Region

#Region "ボタン・テキスト・メニュー等"

    'Text1 Change
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

        ' hikaku stays 0 when the conversion fails, which is why rejected or empty text falls
        ' through the range checks.
        Dim hikaku As Integer
        Try
            hikaku = CInt(TextBox1.Text)

        Catch ex As Exception

            ' Clear raises TextChanged again with empty text. That nested call passes silently as
            ' 0 before this call continues.
            If TextBox1.Text <> "" Then

                MsgBox("数字以外は入力できません。")

            End If

            With TextBox1

                .Clear()
                .Focus()
            End With
        End Try

        ' The limit is 360 in the 360° modes (types 0 and 1) and 450 in the others. The test is
        ' ">", so the limit itself is accepted.
        If bo3645_3 = True Then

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

        ' Every change, including each keystroke, rewrites the preset in the INI file; rejected
        ' text writes 0.
        Dim FRINI As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        intPRESET_AZ_3 = hikaku
        FRINI.SetIniString("PRESET", "AZ_3", CStr(intPRESET_AZ_3))

    End Sub

    ''' <summary>
    ''' Connect sequence: close any open port, load the settings, connect, send the mode, speed and
    ''' "VA" commands, then start Timer1. Each tick branches on strRtype_3, so the settings must be
    ''' loaded before the timer runs.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        obj.Close()

        Dim FRINI As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        'Get RS232c Parameter from SolteVel.ini

        strCOMno_3 = FRINI.GetIniString("RS232SET", "RS232PRT_3", Nothing)
        ' Val returns 0 for a key that is missing or not numeric.
        intBAURATE_3 = Val(FRINI.GetIniString("RS232SET", "RS232BAU_3", Nothing))
        intDATA_3 = Val(FRINI.GetIniString("RS232SET", "RS232DAT_3", Nothing))
        strPARITY_3 = FRINI.GetIniString("RS232SET", "RS232PARITY_3", Nothing)
        intSTOP_3 = Val(FRINI.GetIniString("RS232SET", "RS232STP_3", Nothing))

        'Get Rotor information form SolteVel.ini
        strRtype_3 = FRINI.GetIniString("FUN232RT", "RTYPE_3", Nothing)
        strRspeed_3 = FRINI.GetIniString("FUN232RT", "RSPEED_3", Nothing)
        intPRESET_AZ_3 = FRINI.GetIniString("PRESET", "AZ_3", Nothing)

        intVDET_AZ_3 = Val(FRINI.GetIniString("VDET", "AZ_3", Nothing))

        intADJazr_3 = Val(FRINI.GetIniString("ROADJUST", "AZR_3", Nothing))
        intADJazl_3 = Val(FRINI.GetIniString("ROADJUST", "AZL_3", Nothing))

        Me.Text = "CH3 SolteVel    " & strCOMno_3

        ' Maps the parity text to 2, 1 or 0 and the stop bits 1 or 2 to 0 or 2. Any other text
        ' leaves the previous value in place.
        If strPARITY_3 = "even" Then int3NOPARITY = 2
        If strPARITY_3 = "odd" Then int3NOPARITY = 1
        If strPARITY_3 = "none" Then int3NOPARITY = 0
        If intSTOP_3 = 1 Then int3STOP = 0
        If intSTOP_3 = 2 Then int3STOP = 2

        ' Five characters or more means COM10 or higher, which Windows opens only through the \\.\
        ' device path.
        If strCOMno_3.Length >= 5 Then
            strCOMno_3 = "\\.\" + strCOMno_3
        End If

        ' On failure the method returns before any flags, commands or the timer are touched, so
        ' the form stays in its disconnected state.
        If obj.Connect(strCOMno_3, intBAURATE_3, intDATA_3, int3NOPARITY, int3STOP) = False Then

            MsgBox("CH3 RS-232C Not Connected")
            Exit Sub
        End If

        ' Each type fixes three flags and relabels the scale Label30 to Label35. bo3645_3 is True
        ' only for types 0 and 1, bons_3 only for 0 and 4, and rdxa_3 only for 3 and 4. An unknown
        ' type keeps the flags from before.
        If strRtype_3 = "0" Then
            bo3645_3 = True
            bons_3 = True
            rdxa_3 = False
            strMetxt_3 = "360度 北中心表示モード"
            Label30.Text = "180"
            Label31.Text = "270"
            Label32.Text = "0"
            Label33.Text = "90"
            Label34.Text = "180"
            Label35.Text = ""
        End If

        If strRtype_3 = "1" Then
            bo3645_3 = True
            bons_3 = False
            rdxa_3 = False
            strMetxt_3 = "360度 南中心表示モード"
            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label34.Text = "360"
            Label35.Text = ""
        End If

        If strRtype_3 = "2" Then
            bo3645_3 = False
            bons_3 = False
            rdxa_3 = False
            strMetxt_3 = "450度表示モード"
            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label34.Text = "360"
            Label35.Text = "450"
        End If

        If strRtype_3 = "3" Then
            bo3645_3 = False
            bons_3 = False
            rdxa_3 = True
            strMetxt_3 = "450度 南中心表示モード"

            Label30.Text = "0"
            Label31.Text = "90"
            Label32.Text = "180"
            Label33.Text = "270"
            Label35.Text = "450"
            Label34.Text = "360"

        End If

        If strRtype_3 = "4" Then
            bo3645_3 = False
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

        ' The message box blocks, so no command is sent until it is dismissed.
        MsgBox("設定内容を読み込みます。")
        Nop()

        ' bo3645_3 chooses between "P36" and "P45", and bons_3 chooses between "ZN" and "ZS".
        ' Exactly one command of each pair is sent.
        If bo3645_3 = True Then

          obj.Send("P36" & vbCr)

        End If

        If bo3645_3 = False Then
            obj.Send("P45" & vbCr)
        End If

        If bons_3 = True Then
            obj.Send("ZN" & vbCr)
        End If

        If bons_3 = False Then

            obj.Send("ZS" & vbCr)

        End If

        ' The saved speed 1 to 4 sends the matching "X" command and highlights its button. Any
        ' other value sends none and greys all four.
        If strRspeed_3 = "1" Then
            obj.Send("X1" & vbCr)
            Button9.BackColor = Color.LightGreen
        Else
            Button9.BackColor = Color.LightGray
        End If

        If strRspeed_3 = "2" Then
            obj.Send("X2" & vbCr)
            Button10.BackColor = Color.LightGreen
        Else
            Button10.BackColor = Color.LightGray
        End If

        If strRspeed_3 = "3" Then
            obj.Send("X3" & vbCr)
            Button11.BackColor = Color.LightGreen
        Else
            Button11.BackColor = Color.LightGray
        End If

        If strRspeed_3 = "4" Then
            obj.Send("X4" & vbCr)
            Button12.BackColor = Color.LightGreen
        Else
            Button12.BackColor = Color.LightGray
        End If

        ' The value from the VDET section is appended as decimal text after "VA".
        obj.Send("VA" & intVDET_AZ_3 & vbCr)

        ' Enabled last, so polling starts only once the port is open and the mode has been sent.
        Timer1.Enabled = True

        Button1.Enabled = False
        Button13.Enabled = True
        設定ToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = True
        GroupBox3.Enabled = True
        GroupBox4.Enabled = True
        Label1.Text = strMetxt_3

    End Sub

    ''' <summary>
    ''' The timer is stopped before the final commands and Close, so no tick sends "C2" on a closed
    ''' port.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click

        'Stop reading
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

    'CLOSE
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Re-enables the CH3 menu item on the opener so the channel can be opened again. Me.Close
        ' then raises Closed, which repeats these steps.
        frmForm1 = Opener
        frmForm1.CH3ToolStripMenuItem.Enabled = True
        obj.Close()
        Me.Close()
    End Sub

    'CLOSE＊
    Private Sub Form14_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Covers closing by any route other than Button2.
        frmForm1 = Opener
        frmForm1.CH3ToolStripMenuItem.Enabled = True
        obj.Close()
    End Sub

    'LEFT TURN
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' Single-command buttons: "L", "R" and "A" (Button7), each followed by CR.
        obj.Send("L" & vbCr)

    End Sub

    'RIGHT TURN
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        obj.Send("R" & vbCr)

    End Sub

    ' STOP
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        obj.Send("A" & vbCr)

    End Sub

    'SPEED1 CH3
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Each speed button saves its choice so Button1 sends it again on the next connect, makes
        ' its button the only green one, then sends the command.
        Dim FRINI As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        FRINI.SetIniString("FUN232RT", "RSPEED_3", "1")

        Button9.BackColor = Color.LightGreen
        Button10.BackColor = Color.LightGray
        Button11.BackColor = Color.LightGray
        Button12.BackColor = Color.LightGray
        obj.Send("X1" & vbCr)
    End Sub

    'SPEED2 CH3
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim FRINI As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        FRINI.SetIniString("FUN232RT", "RSPEED_3", "2")

        Button9.BackColor = Color.LightGray
        Button10.BackColor = Color.LightGreen
        Button11.BackColor = Color.LightGray
        Button12.BackColor = Color.LightGray
        obj.Send("X2" & vbCr)
    End Sub

    'SPEED3 CH3
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim FRINI As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        FRINI.SetIniString("FUN232RT", "RSPEED_3", "3")

        Button9.BackColor = Color.LightGray
        Button10.BackColor = Color.LightGray
        Button11.BackColor = Color.LightGreen
        Button12.BackColor = Color.LightGray
        obj.Send("X3" & vbCr)
    End Sub

    'SPEED4 CH3
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim FRINI As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        FRINI.SetIniString("FUN232RT", "RSPEED_3", "4")

        Button9.BackColor = Color.LightGray
        Button10.BackColor = Color.LightGray
        Button11.BackColor = Color.LightGray
        Button12.BackColor = Color.LightGreen
        obj.Send("X4" & vbCr)
    End Sub

    'Preset操作
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click

        ' Saves the current reading as the preset. For type 4 this is the shifted, displayed
        ' value.
        Dim FRINI As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        intPRESET_AZ_3 = Val(strC2_AZ_3)
        FRINI.SetIniString("PRESET", "AZ_3", CStr(intPRESET_AZ_3))
        intPRESET_AZ_3 = FRINI.GetIniString("PRESET", "AZ_3", Nothing)
        ' Setting the text raises TextChanged, which checks the value against the mode limit and
        ' writes it to the INI file again.
        TextBox1.Text = intPRESET_AZ_3

    End Sub
#End Region

#Region "LineShape"

    'CLICK CIRCLE=Auto Rotation
    Private Sub OvalShape3_Click(sender As Object, e As EventArgs) Handles OvalShape3.Click

        ' Uses the bearing from the last Timer2 tick and marks the clicked target in red with the
        ' same geometry.
        degree = 90 - Md
        radian = Math.PI * degree / 180.0
        X1 = Me.X + 150 + (Math.Cos(radian) * r8)
        Y1 = Me.Y + 150 - (Math.Sin(radian) * r8)
        X2 = Me.X + 150 + (Math.Cos(radian) * r4)
        Y2 = Me.Y + 150 - (Math.Sin(radian) * r4)

        Me.LineShape4.Visible = True
        Me.LineShape4.BorderWidth = 1
        Me.LineShape4.BorderColor = Color.Red
        Me.LineShape4.StartPoint = New Point(X1, Y1)
        Me.LineShape4.EndPoint = New Point(X2, Y2)

        Dim FRINI As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        Console.WriteLine(Math.Round(Md, 0, MidpointRounding.AwayFromZero))

        ' Math.Round without a mode rounds halves to even, so 44.5 becomes 44 here while Label22
        ' showed 45.
        intPRESET_AZ_3 = Math.Round(Md)

        Dim PRE_AZ As Integer

        ' For the north-centred types (0 and 4) both the current and the target bearing are folded
        ' into 180 to 359 before comparing. Example: current 350 gives 170 and then 350, target 20
        ' gives 200, and since 200 < 350 the left offset intADJazl_3 is added. PB_AZ_deg_3 keeps
        ' the folded value until the next Timer1 tick.
        If strRtype_3 = 0 Then

            PRE_AZ = intPRESET_AZ_3

            If PB_AZ_deg_3 > 179 Then
                PB_AZ_deg_3 = PB_AZ_deg_3 - 180
            End If

            If PRE_AZ > 179 Then
                PRE_AZ = PRE_AZ - 180
            End If


            If PB_AZ_deg_3 < 180 Then
                PB_AZ_deg_3 = PB_AZ_deg_3 + 180
            End If

            If PRE_AZ < 180 Then
                PRE_AZ = PRE_AZ + 180
            End If


            If PRE_AZ > PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazr_3
                If intPRESET_AZ_3 > 360 Then
                    intPRESET_AZ_3 = 360
                End If
            End If

            If PRE_AZ < PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazl_3
                If intPRESET_AZ_3 < 0 Then
                    intPRESET_AZ_3 = 0
                End If
            End If

        End If

        ' Types 1 to 3 compare directly: a larger target adds intADJazr_3, a smaller one adds
        ' intADJazl_3, and an equal one is left unchanged. The clamps are 360 for type 1 and 450
        ' for types 2 and 3.
        If strRtype_3 = 1 Then


            If intPRESET_AZ_3 > PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazr_3
                If intPRESET_AZ_3 > 360 Then
                    intPRESET_AZ_3 = 360
                End If
            End If

            If intPRESET_AZ_3 < PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazl_3
                If intPRESET_AZ_3 < 0 Then
                    intPRESET_AZ_3 = 0
                End If
            End If

        End If

        If strRtype_3 = 2 Then


            If intPRESET_AZ_3 > PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazr_3
                If intPRESET_AZ_3 > 450 Then
                    intPRESET_AZ_3 = 450
                End If
            End If

            If intPRESET_AZ_3 < PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazl_3
                If intPRESET_AZ_3 < 0 Then
                    intPRESET_AZ_3 = 0
                End If
            End If

        End If

        If strRtype_3 = 3 Then


            If intPRESET_AZ_3 > PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazr_3
                If intPRESET_AZ_3 > 450 Then
                    intPRESET_AZ_3 = 450
                End If
            End If

            If intPRESET_AZ_3 < PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazl_3
                If intPRESET_AZ_3 < 0 Then
                    intPRESET_AZ_3 = 0
                End If
            End If

        End If

        If strRtype_3 = 4 Then
            PRE_AZ = intPRESET_AZ_3

            If PB_AZ_deg_3 > 179 Then
                PB_AZ_deg_3 = PB_AZ_deg_3 - 180
            End If

            If PRE_AZ > 179 Then
                PRE_AZ = PRE_AZ - 180
            End If


            If PB_AZ_deg_3 < 180 Then
                PB_AZ_deg_3 = PB_AZ_deg_3 + 180
            End If

            If PRE_AZ < 180 Then
                PRE_AZ = PRE_AZ + 180
            End If


            If PRE_AZ > PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazr_3
                If intPRESET_AZ_3 > 360 Then
                    intPRESET_AZ_3 = 360
                End If
            End If

            If PRE_AZ < PB_AZ_deg_3 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + intADJazl_3
                If intPRESET_AZ_3 < 0 Then
                    intPRESET_AZ_3 = 0
                End If
            End If

            ' Undoes Timer1's type-4 shift to return to the raw scale: 200 becomes -160 and then
            ' 20, 90 becomes 270, and 180 becomes -180 and then 0.
            If intPRESET_AZ_3 > 179 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 - 360
            End If

            If intPRESET_AZ_3 < 180 Then
                intPRESET_AZ_3 = intPRESET_AZ_3 + 180
            End If

        End If
        '-------------------------------------------------------

        strPRESET_AZ_3 = intPRESET_AZ_3

        ' Pads to three digits, so 5 becomes "005" and 45 becomes "045".
        If Len(strPRESET_AZ_3) = 1 Then
            strPRESET_AZ_3 = "00" & strPRESET_AZ_3
        End If

        If Len(strPRESET_AZ_3) = 2 Then
            strPRESET_AZ_3 = "0" & strPRESET_AZ_3
        End If
        ' Text longer than three characters is not sent at all.
        If Len(strPRESET_AZ_3) > 3 Then
            Exit Sub
        End If

        ' "S" and CR go first, then the target goes out as "M", the three digits and CR in three
        ' separate Send calls.
        obj.Send("S" & vbCr)
        obj.Send("M")
        obj.Send(strPRESET_AZ_3)
        obj.Send(vbCr)

    End Sub


#End Region

End Class
