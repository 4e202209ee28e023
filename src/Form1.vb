' Drives a serial-connected board from a WinForms panel, keeping nearly all state in the Text of
' labels that act as flags and counters. Those labels are compared with numbers through VB's
' string-to-number conversion, so "1" = 1 is True. Button presses set flags such as Lb_powU,
' Lb_powD, Lb_powS and Lb_FR, and Timer1_Tick turns them into the 0 to 100 value in Lb1_a and
' redraws three digit images. Bt_com_Click opens the port and sets F_Tx1 to 1, after which
' Tx_T1_Tick sends a six-byte frame on each tick; setting F_Tx1 to 0 makes that same timer close
' the port. Incoming bytes reach Rx_Main on the UI thread, which parses four-byte frames into a
' frequency and resets the counter that Timer2_Tick uses to detect a silent board.
Imports System.Runtime.InteropServices
Imports System.Text
Public Class Form1

    Private aliasName As String = "MediaFile"

    <DllImport("winmm.dll", EntryPoint:="mciSendString", CharSet:=CharSet.Auto)> _
    Private Shared Function mciSendString(ByVal command As String, ByVal buffer As StringBuilder, ByVal bufferSize As Integer, ByVal hwndCallback As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Matches Rx_Main so that SerialPort1_DataReceived can queue each received byte to the UI
    ''' thread; the Byte is widened to Integer for the call.
    ''' </summary>
    Public Delegate Sub MyDelegate(ByVal RxData As Integer)

#Region "Form1_Load"

    ''' <summary>
    ''' Puts every flag label into its 0 state before Timer1 is enabled, so the first tick sees no
    ''' stop, no button held, forward direction and a value of 0. Z runs here once to check TB_Z0
    ''' and TB_Z1.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Bt_com.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/Pow_off.gif")
        PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/10n.gif")
        PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/10n.gif")
        PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/100.gif")
        PB00.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/t.gif")

        ' Forward is the starting direction, matching Lb_FR = 0 below.
        PB_F.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/F_ON.gif")
        PB_R.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/R_OFF.gif")


        Lb1_a.Text = "0"
        Lb_powU.Text = "0"
        Lb_powD.Text = "0"
        Lb_powS.Text = "0"
        Lb_FR.Text = "0"

        Lb_com1.Text = "0"
        Lb_com2.Text = "0"
        Lb_com3.Text = "0"
        Lb_com4.Text = "0"

        Lb_Tx1a.Text = "0"
        Lb_Tx1b.Text = "0"

        Lb_TB1.Text = "0"
        a_100F.Text = "0"

        Lb_PA1.Text = "0"
        Lb_PA2.Text = "0"
        Lb_PA3.Text = "0"
        Lb_PA4.Text = "0"

        Tx_TB2.Text = "0Hz"

        Call Z()


        Timer1.Enabled = True

        ' F_Tx1 = 0 makes Tx_T1_Tick keep the port closed until Bt_com_Click sets it to 1.
        F_Tx1.Text = "0"
        Lb_Pow.Text = "0"

        ' F_Rx1 and F_Rx2 hold the receive state for Rx_Main; 0 means waiting for a 253 start
        ' byte.
        F_Rx1.Text = "0"
        F_Rx2.Text = "0"

        'ComboBox 1
        With CBox1
            '項目を追加
            .Items.Add("1")
            ' CBox1 supplies the step that Timer1_Tick adds or subtracts per tick; selecting index
            ' 1 below makes the default step 2.
            .Items.Add("2")
            .Items.Add("3")
            .Items.Add("4")
            .Items.Add("5")
            .Items.Add("6")
            .Items.Add("7")
            .Items.Add("8")
            .Items.Add("9")
            .Items.Add("10")

            'プルダウンリストを選択可能として表示
            .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            'インデックス1の項目を選択しておく
            .SelectedIndex = 1
        End With

        'ComboBox 2
        With CBox2
            '項目を追加
            .Items.Add("0")
            ' CBox2 supplies the floor for slowing down in Timer1_Tick, 0 to 40 in steps of 2;
            ' index 0 makes the default floor 0, the ordinary lower clamp.
            .Items.Add("2")
            .Items.Add("4")
            .Items.Add("6")
            .Items.Add("8")
            .Items.Add("10")
            .Items.Add("12")
            .Items.Add("14")
            .Items.Add("16")
            .Items.Add("18")
            .Items.Add("20")
            .Items.Add("22")
            .Items.Add("24")
            .Items.Add("26")
            .Items.Add("28")
            .Items.Add("30")
            .Items.Add("32")
            .Items.Add("34")
            .Items.Add("36")
            .Items.Add("38")
            .Items.Add("40")
            'プルダウンリストを選択可能として表示
            .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            'インデックス0の項目を選択しておく
            .SelectedIndex = 0
        End With

        ' Starts unpinned; Bt_Front_Click toggles TopMost and this color together.
        Me.Bt_Front.BackColor = Color.FromArgb(250, 250, 250)
        Me.TopMost = False
    End Sub
#End Region

#Region "Z0-Z1設定"

    ''' <summary>
    ''' Reads TB_Z0 and TB_Z1 as integers and mirrors them into Lb_Z0 and Lb_Z1. If either box fails
    ''' to convert, both are reset to 2 and 0. Afterwards a TB_Z0 of 11 or more falls back to 2 and
    ''' a TB_Z1 of 51 or more falls back to 0; negative numbers pass unchanged. Example: TB_Z0 =
    ''' "15" and TB_Z1 = "abc" throw on the second CInt, so both become 2 and 0.
    ''' </summary>
    Sub Z()

        Dim a As Integer = 0
        Dim b As Integer = 0

        Try
            a = CInt(Me.TB_Z0.Text)
            b = CInt(Me.TB_Z1.Text)
            Me.Lb_Z0.Text = CStr(a)
            Me.Lb_Z1.Text = CStr(b)

        Catch ex As Exception
            a = 2
            b = 0
            Me.Lb_Z0.Text = CStr(a)
            Me.Lb_Z1.Text = CStr(b)
            Me.TB_Z0.Text = CStr(a)
            Me.TB_Z1.Text = CStr(b)
        End Try

        If a >= 11 Then
            a = 2
            Me.Lb_Z0.Text = CStr(a)
            Me.TB_Z0.Text = CStr(a)
        End If
        If b >= 51 Then
            b = 0
            Me.Lb_Z1.Text = CStr(b)
            Me.TB_Z1.Text = CStr(b)
        End If

    End Sub
#End Region

#Region "powSボタンクリック"
    ''' <summary>
    ''' Sets the stop flag; Timer1_Tick then forces the value to 0 on every tick until a press of
    ''' Bt_powU or Bt_powD clears it.
    ''' </summary>
    Private Sub Bt_powS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_powS.Click
        Lb_powS.Text = "1"
    End Sub
#End Region

#Region "powKボタンクリック"
    Private Sub Bt_powK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_powK.Click

        ' Toggles direction between 0 (F lit) and 1 (R lit). Tx_T1_Tick sends Lb_FR as bit 5 of
        ' frame byte 4, so this toggles that byte between 0 and 32.
        If Lb_FR.Text = 0 Then
            Lb_FR.Text = "1"
            PB_F.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/F_OFF.gif")
            PB_R.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/R_ON.gif")
        Else
            Lb_FR.Text = "0"
            PB_F.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/F_ON.gif")
            PB_R.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/R_OFF.gif")
        End If

    End Sub
#End Region

#Region "powUボタン マウスダウン"
    ''' <summary>
    ''' While the button is held, Lb_powU stays 1 and each Timer1 tick steps the value up; a press
    ''' also clears stop and re-runs Z.
    ''' </summary>
    Private Sub Bt_powU_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bt_powU.MouseDown
        call Z
        Lb_powS.Text = "0"
        Bt_powU.BackColor = Color.Lime
        Lb_powU.Text = "1"
    End Sub
#End Region

#Region "powUボタン マウスアップ"

    ''' <summary>
    ''' Release ends the stepping; the value stays where the last tick left it.
    ''' </summary>
    Private Sub Bt_powU_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bt_powU.MouseUp
        Bt_powU.BackColor = Color.FromArgb(255, 255, 255)
        Lb_powU.Text = "0"
    End Sub
#End Region

#Region "powDボタン マウスダウン"

    ''' <summary>
    ''' Same as the up button, but it sets the down flag that Timer1_Tick uses to step the value
    ''' toward the floor.
    ''' </summary>
    Private Sub Bt_powD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bt_powD.MouseDown
        call Z
        Lb_powS.Text = "0"
        Bt_powD.BackColor = Color.Lime
        Lb_powD.Text = "1"
    End Sub
#End Region

#Region "powDボタン マウスアップ"

    Private Sub Bt_powD_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bt_powD.MouseUp
        Bt_powD.BackColor = Color.FromArgb(255, 255, 255)
        Lb_powD.Text = "0"
    End Sub
#End Region

#Region "Timer1 1秒周期"
    ''' <summary>
    ''' Computes the new value from the flags, writes it to Lb1_a (sent by Tx_T1_Tick) and Lb_Pow,
    ''' then redraws the digits. Stop wins over both buttons, and up wins if the up and down flags
    ''' both read 1. Up adds the CBox1 step and caps at 100. Down subtracts the step but never goes
    ''' below the CBox2 floor, and does nothing when the value is already at or under the floor.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim a As Integer
        Dim saW As Integer = 0
        Dim sa As Integer = 0

        saW = CInt(Me.CBox1.Text)             ' 増減幅
        sa = CInt(Me.CBox2.Text)              ' 下限


        If Lb_powS.Text = 1 Then                           ' 停止ON
            ' Stop gives 0 even when a floor is chosen in CBox2.
            a = 0

        Else

            a = CInt(Lb1_a.Text)                  ' 現在値代入

            ' With a floor of 0, this branch gives the same result as the floor branch below.
            If sa = 0 Then                        ' 通常
                If Lb_powU.Text = 1 Then           ' 加速
                    If a < 100 Then
                        a = a + saW
                        If a > 100 Then a = 100
                    End If

                ElseIf Lb_powD.Text = 1 Then       ' 減速
                    If a > 0 Then
                        a = a - saW
                        If a < 0 Then a = 0
                    End If
                End If

            Else                                  ' 下限値 設定 ( SA <> "0" )
                If Lb_powU.Text = 1 Then           ' 加速
                    If a < 100 Then
                        ' Example: from 95 with step 7, the sum 102 is capped to 100.
                        a = a + saW
                        If a > 100 Then a = 100
                    End If

                ElseIf Lb_powD.Text = 1 Then       ' 減速
                    ' Example: floor 20, step 7, value 25: 25 − 7 = 18 is below 20, so the value
                    ' becomes 20. A value of 10 under the same floor stays at 10.
                    If a > sa Then
                        a = a - saW
                        If a < sa Then a = sa
                    End If
                End If
            End If

        End If

        Me.Lb1_a.Text = CStr(a)
        Me.Lb_Pow.Text = CStr(a)
        Call デジタル表示()

    End Sub
#End Region

#Region "COMポート接続"
    ''' <summary>
    ''' Connects or disconnects. Connecting needs a selected list entry and uses the name that
    ''' ListBox1_MouseClick copied into Lb_com3, at 9600 baud with no parity. It zeroes the
    ''' frequency sums, sets F_Tx1 to 1 before opening, and arms the Timer2 watchdog (a_100F = 1,
    ''' a_100C = 0) only after Open succeeds. Disconnecting does not close the port here; it sets
    ''' F_Tx1 to 0 so that the next Tx_T1 tick closes it.
    ''' </summary>
    Private Sub Bt_com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_com.Click

        If ListBox1.SelectedIndex = -1 Then
            MsgBox("接続先がありません", , "COMポートエラー")
            Exit Sub
        End If
        If SerialPort1.IsOpen = False Then     ' 現在通信中でない場合

            SerialPort1.PortName = Lb_com3.Text
            SerialPort1.BaudRate = 9600
            SerialPort1.Parity = IO.Ports.Parity.None

            Try
                Lb_PWM_a.Text = "0"
                Lb_PWM_b.Text = "0"
                Lb_PWM_C.Text = "0"
                F_Tx1.Text = "1"
                SerialPort1.Open()
                Bt_com.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/Pow_on.gif")
                Tx_com1.Text = Lb_com3.Text + " で通信中"
                Lb1_a.Text = "0"

                a_100F.Text = "1"
                a_100C.Text = "0"

            Catch ex As Exception
                MessageBox.Show(ex.Message, "エラー")
                Bt_com.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/Pow_off.gif")

            End Try

        Else                                   ' 現在通信中の場合
            If SerialPort1.IsOpen = True Then

                F_Tx1.Text = "0"
                Lb1_a.Text = "0"

            End If
        End If
    End Sub
#End Region

#Region "COMポートLB 接続先選択"
    ''' <summary>
    ''' Lb_com3 holds the chosen port name. Timer2 rebuilding the list clears the selection, so the
    ''' user must click again before Bt_com_Click will connect.
    ''' </summary>
    Private Sub ListBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick
        Lb_com3.Text = ListBox1.Text

    End Sub
#End Region

#Region "Timer2 0.5秒周期"
    ''' <summary>
    ''' Refreshes the port list and watches for a silent board. Lb_com1 keeps the port count from
    ''' the previous tick, and the list is rebuilt only when the count changes, so a port replaced
    ''' by another keeps the old name listed.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' Room for 31 port names, indices 0 to 30.
        Dim com(30) As String
        Dim b As Integer = 0
        Dim a As Integer = 0
        Dim saVer As String

        a = CInt(Lb_com1.Text)

        ' 現在接続中のコントローラー数を確認
        For Each saVer In My.Computer.Ports.SerialPortNames
            ' Lb_com2 ends up holding the last name enumerated.
            Lb_com2.Text = saVer
            com(b) = Lb_com2.Text
            b = b + 1
        Next

        Lb_com1.Text = CStr(b)

        If a = b Then                         ' 台数に変更なし
        Else                                  ' 台数に変更アリ

            If b = 0 Then
                ListBox1.Items.Clear()
            Else
                ListBox1.Items.Clear()

                For i As Integer = 0 To b - 1
                    ListBox1.Items.Add(com(i))

                Next i
            End If
        End If

        ' 基盤との接続を確認

        If a_100F.Text = 1 Then

            ' a_100C counts ticks since the last received byte, because Rx_Main resets it to 0 on
            ' every byte. Six ticks in a row with no byte raise the message and set F_Tx1 to 0,
            ' which makes Tx_T1_Tick close the port.
            Dim x As Integer = CInt(a_100C.Text)

            x = x + 1
            a_100C.Text = CStr(x)

            If a_100C.Text = 6 Then                 ' 基盤との通信不能
                MsgBox("基板との通信ができません" + vbCrLf + "接続を確認して下さい", , "通信エラー")
                a_100F.Text = "0"
                F_Tx1.Text = "0"
                Lb1_a.Text = "0"
            End If
        End If
    End Sub
#End Region

#Region "Timer1 Tick"

#Region "Timer_Rx Tick"

#Region "Timer_Tx Tick"
    ''' <summary>
    ''' Acts on F_Tx1. While it is 0, each tick closes the port, loads Pow_off.gif while disposing
    ''' the image it replaces, and clears the connection text, frequency text and watchdog flag.
    ''' While it is 1 and the port is open, each tick sends one frame.
    ''' </summary>
    Private Sub Tx_T1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tx_T1.Tick

        If F_Tx1.Text = 0 Then

            Dim off As System.Drawing.Image = Bt_com.Image
            Bt_com.Image = System.Drawing.Image.FromFile(Application.StartupPath + "/images/Pow_off.gif")
            off.Dispose()

            Try
                SerialPort1.Close()
                Tx_com1.Text = ""
                Tx_TB2.Text = "0Hz"
                a_100F.Text = "0"

            Catch ex As Exception
                MessageBox.Show(ex.Message, "エラー")
            End Try
        End If

        If F_Tx1.Text = 1 Then
            If SerialPort1.IsOpen = True Then

                Dim a As Byte
                Dim b As Byte
                Dim c As Byte = 0

                ' Lb1_a is 0 to 100 from Timer1_Tick; Lb_TB1 is the trackbar value copied by
                ' Timer4_Tick, and CByte needs it to be within 0 to 255.
                a = CByte(Lb1_a.Text)             ' トルク
                b = CByte(Lb_TB1.Text)            ' トルク周波数

                ' Data1(i) holds bit i of the flag byte; only bit 5 is filled, from Lb_FR.
                Dim Data1(7) As Byte
                Data1(0) = 0                          ' n
                Data1(1) = 0                          ' n
                Data1(2) = 0                          ' n
                Data1(3) = 0                          ' n
                Data1(4) = 0                          ' n
                Data1(5) = CByte(Lb_FR.Text)
                Data1(6) = 0                          ' n
                Data1(7) = 0                          ' n

                ' Reversing into m puts Data1(7) leftmost, as the most significant character of
                ' the binary string. With Lb_FR = 1 the string is "00100000", which
                ' Convert.ToUInt32 in base 2 reads as 32; with 0 the string is all zeros and d is
                ' 0. Each entry must be a single 0 or 1 digit for the parse to work.
                Dim m(7) As String
                m(0) = CStr(Data1(7))
                m(1) = CStr(Data1(6))
                m(2) = CStr(Data1(5))
                m(3) = CStr(Data1(4))
                m(4) = CStr(Data1(3))
                m(5) = CStr(Data1(2))
                m(6) = CStr(Data1(1))
                m(7) = CStr(Data1(0))
                Dim m2 As String
                m2 = "" + m(0) + m(1) + m(2) + m(3) + m(4) + m(5) + m(6) + m(7)

                Lb_Data4.Text = m2
                Dim d As Byte = CByte(Convert.ToUInt32(m2, 2))

                Dim f As Byte = 0

                SerialPort1.Parity = IO.Ports.Parity.None

                ' Frame layout: 254 header, value, trackbar value, 0, direction byte, 0. Frames
                ' from the board start with 253 instead, as Rx_Main expects.
                Dim Tx1Data(5) As Byte
                Tx1Data(0) = 254
                Tx1Data(1) = a
                Tx1Data(2) = b
                Tx1Data(3) = c
                Tx1Data(4) = d
                Tx1Data(5) = f
                SerialPort1.Write(Tx1Data, 0, Tx1Data.Length)

            End If
        End If
    End Sub
#End Region


    ' *********************************************************************
    ' *   データ送信
    ' *********************************************************************
    Private Sub Tx_Data()

        ' *****************************************************
        ' *   送信データ -1
        ' *****************************************************
        Dim Tx_a_dec As Byte = CByte(Lb1_a.Text)      ' a ( Tx_a )
        ' Bytes 1 and 2 match what Tx_T1_Tick sends: the value and the trackbar setting.
        Dim Tx_b_dec As Byte = CByte(Lb_TB1.Text)      ' b ( Tx_b )
        Dim Tx_c_dec As Byte = 0

        ' *****************************************************
        ' *   送信データ -2
        ' *****************************************************

        Dim Tx_Gb(7) As Byte
        Tx_Gb(0) = CByte(Lb_FR.Text)

        ' Places Lb_FR at bit 5 directly, the same position Tx_T1_Tick reaches through the
        ' reversed array; 1 gives "00100000" = 32.
        Dim bin2 As String = "00" & Tx_Gb(0) & "00000"
        Dim Data_Gb As Byte = CByte(Convert.ToUInt32(bin2, 2))        ' Byte型   Data_Bに、　bin2(２進数文字列)を10進数にして代入

        Dim RxData_dec As Byte = 0


        ' ******* 送信 ***************************************
        If SerialPort1.IsOpen = True Then                  ' COMポート接続中
            ' Writes only while Lb_com4 reads 1, which Load sets to 0; any exception from the
            ' write is dropped.
            If Lb_com4.Text = 1 Then      ' 送信可能

                Try
                    SerialPort1.Parity = IO.Ports.Parity.None

                    Dim Tx1Data(5) As Byte
                    Tx1Data(0) = 254
                    Tx1Data(1) = Tx_a_dec
                    Tx1Data(2) = Tx_b_dec
                    Tx1Data(3) = Tx_c_dec
                    Tx1Data(4) = Data_Gb
                    Tx1Data(5) = RxData_dec
                    SerialPort1.Write(Tx1Data, 0, Tx1Data.Length)


                Catch ex As Exception
                End Try

            End If
        End If
    End Sub
#End Region

#Region " デジタル表示 "

    ''' <summary>
    ''' Shows Lb1_a on three digit images: PB03 for hundreds, PB02 for tens and PB01 for ones, with
    ''' 10n.gif for blanked leading zeros. The tens digit is blank only when the hundreds digit is
    ''' also zero, so 100 shows 1, 0, 0 while 7 shows blank, blank, 7. With Timer1's range of 0 to
    ''' 100, the padded string has exactly three characters.
    ''' </summary>
    Private Sub デジタル表示()

        ' *****************************************************
        ' *   現在 Lb.Text の有効桁数は3桁にする
        ' *****************************************************
        Dim Tx_a As String = Lb1_a.Text
        Tx_a = Tx_a.PadLeft(3, "0"c)       '左側に「0」を追加して3桁にする
        Dim DA As Integer = CInt(Tx_a.Substring(2, 1))    ' 1の位を取り出します
        Dim DB As Integer = CInt(Tx_a.Substring(1, 1))    ' 10の位を取り出します
        Dim DC As Integer = CInt(Tx_a.Substring(0, 1))    ' 100の位を取り出します
        ' Captured before any replacement so that the three previous images can be disposed at the
        ' end; PB00 is left alone.
        Dim Shown() As System.Drawing.Image = {PB01.Image, PB02.Image, PB03.Image}

        Dim N0 As String = "/images/100.gif"
        Dim N1 As String = "/images/101.gif"
        Dim N2 As String = "/images/102.gif"
        Dim N3 As String = "/images/103.gif"
        Dim N4 As String = "/images/104.gif"
        Dim N5 As String = "/images/105.gif"
        Dim N6 As String = "/images/106.gif"
        Dim N7 As String = "/images/107.gif"
        Dim N8 As String = "/images/108.gif"
        Dim N9 As String = "/images/109.gif"
        Dim Nn As String = "/images/10n.gif"

        ' *****************************************************
        ' *   1の位 表示
        ' *****************************************************
        If DA = 0 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N0)
        ElseIf DA = 1 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N1)
        ElseIf DA = 2 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N2)
        ElseIf DA = 3 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N3)
        ElseIf DA = 4 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N4)
        ElseIf DA = 5 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N5)
        ElseIf DA = 6 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N6)
        ElseIf DA = 7 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N7)
        ElseIf DA = 8 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N8)
        ElseIf DA = 9 Then
            Me.PB01.Image = System.Drawing.Image.FromFile(Application.StartupPath & N9)
        End If

        ' *****************************************************
        ' *   10の位 表示
        ' *****************************************************
        If DB = 0 Then
            If DC = 0 Then
                Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & Nn)
            Else
                Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N0)
            End If
        ElseIf DB = 1 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N1)
        ElseIf DB = 2 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N2)
        ElseIf DB = 3 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N3)
        ElseIf DB = 4 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N4)
        ElseIf DB = 5 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N5)
        ElseIf DB = 6 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N6)
        ElseIf DB = 7 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N7)
        ElseIf DB = 8 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N8)
        ElseIf DB = 9 Then
            Me.PB02.Image = System.Drawing.Image.FromFile(Application.StartupPath & N9)
        End If

        ' *****************************************************
        ' *   100の位 表示
        ' *****************************************************
        If DC = 0 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & Nn)
        ElseIf DC = 1 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N1)
        ElseIf DC = 2 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N2)
        ElseIf DC = 3 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N3)
        ElseIf DC = 4 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N4)
        ElseIf DC = 5 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N5)
        ElseIf DC = 6 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N6)
        ElseIf DC = 7 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N7)
        ElseIf DC = 8 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N8)
        ElseIf DC = 9 Then
            Me.PB03.Image = System.Drawing.Image.FromFile(Application.StartupPath & N9)
        End If

        ' Each digit now shows a new image, so the ones it replaced are released.
        For Each Old As System.Drawing.Image In Shown
            Old.Dispose()
        Next
    End Sub
#End Region

#End Region

#Region "データ受信用"

#Region " 受信 シリアル受信時のイベントハンドラ "

    ''' <summary>
    ''' Runs on a worker thread, so each byte is passed to Rx_Main through BeginInvoke, which queues
    ''' it for the UI thread without waiting. Any exception ends this batch without a message.
    ''' </summary>
    Private Sub SerialPort1_DataReceived( _
            ByVal sender As Object, _
            ByVal e As System.IO.Ports.SerialDataReceivedEventArgs _
        ) Handles SerialPort1.DataReceived

        ' カレントスレッドの呼び出しリスト中にイベントを呼び出す
        Dim dlg1 As New MyDelegate(AddressOf Rx_Main)
        Dim length As Integer = SerialPort1.BytesToRead
        ' With a length of 0, rx(-1) declares an empty array, so no byte is posted.
        Dim rx(length - 1) As Byte          ' 受信用バイト配列

        Try
            ' -- 取得 -------------------------------
            SerialPort1.Read(rx, 0, length)' 入力バッファ を配列 rx にコピー
            ' -- 表示 -------------------------------
            For x As Integer = 0 To rx.Length - 1
                BeginInvoke(dlg1, rx(x))  ' 受信データをコントロールに書込むため BeginInvoke を使用する

            Next
        Catch ex As Exception

        End Try

    End Sub

#End Region


    ' *********************************************************************
    ' *   受信 メイン
    ' *********************************************************************
    Private Sub Rx_Main(ByVal SP1Data As Integer)

        ' Every byte, framed or not, counts as a sign of life and clears the counter that
        ' Timer2_Tick advances.
        a_100C.Text = "0"

        ' *****************************************************
        ' *   1.受信データ取得
        ' *****************************************************
        Dim Rx As Byte = CByte(SP1Data)

        ' *****************************************************
        ' *   保存 1
        ' *****************************************************
        F_Rx1.Text = F_Rx2.Text

        ' *****************************************************
        ' *   2.必要データの抽出
        ' *****************************************************
        Dim Rx1 As Byte
        Dim Rx2 As Byte
        Dim Rx3 As Byte
        ' F_Rx1 is the state before this byte. State 0 waits for a 253 start byte and drops
        ' anything else, 1 skips one byte, 2 stores the high part in RxData12, and 3 stores the
        ' low part in RxData13, returns to 0 and processes the pair.
        If F_Rx1.Text = 0 Then      ' 基準データ = 0の場合              *** データ受信 START
            If Rx = 253 Then                              ' 受信 = 253 なら             START受信
                F_Rx2.Text = "1"
            End If
        ElseIf F_Rx1.Text = 1 Then
            F_Rx2.Text = "2"
        ElseIf F_Rx1.Text = 2 Then
            F_Rx2.Text = "3"

            RxData12.Text = CStr(Rx)
        ElseIf F_Rx1.Text = 3 Then
            F_Rx2.Text = "0"

            RxData13.Text = CStr(Rx)

            ' Lb_PWM_C counts completed frames since the last display, starting from the 0 set in
            ' Bt_com_Click; Lb_PWM_a and Lb_PWM_b hold running sums of the two data bytes.
            Rx3 = CByte(Lb_PWM_C.Text)
            Rx1 = CByte(RxData12.Text)
            Rx2 = CByte(RxData13.Text)

            ' On the tenth frame (counter 9), the sums including this frame give (sum of high
            ' bytes) × 100 + (sum of low bytes), shown in Hz, and all three accumulators restart
            ' at 0. Example: ten frames of 1 and 20 give a = 10 → 1000 and b = 200, shown as
            ' 1200Hz.
            If Rx3 = 9 Then
                Lb_PWM_C.Text = "0"

                Dim a As Integer = CInt(Lb_PWM_a.Text)
                Dim b As Integer = CInt(Lb_PWM_b.Text)
                a = a + Rx1
                b = b + Rx2
                a = a * 100
                Dim c As Integer = a + b

                Lb_PWM_a.Text = "0"
                Lb_PWM_b.Text = "0"
                Tx_TB2.Text = CStr(c) + "Hz"

            Else
                ' Frames one to nine only add to the sums and advance the counter.
                Rx3 = CByte(Rx3 + 1)
                Lb_PWM_C.Text = CStr(Rx3)

                Dim a As Integer = CInt(Lb_PWM_a.Text)
                Dim b As Integer = CInt(Lb_PWM_b.Text)
                a = a + Rx1
                b = b + Rx2

                Lb_PWM_a.Text = CStr(a)
                Lb_PWM_b.Text = CStr(b)

            End If

        End If                                                      ' F_Rx1 = 3 の場合

    End Sub

    ''' <summary>
    ''' Copies the trackbar position into Lb_TB1, which Tx_T1_Tick sends as frame byte 2, and shows
    ''' it zero-padded to three digits, so 7 appears as 007.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        Dim Value1 As String = TrackBar1.Value.ToString    ' トラックバーの現在位置を代入 STRING
        Dim Value2 As Integer = TrackBar1.Value ' トラックバーの現在位置を代入 INT

        Lb_TB1.Text = CStr(Value2)

        Value1 = Value1.PadLeft(3, "0"c)       '左側に「0」を追加して3桁にする
        Tx_TB1.Text = "バー数値 = " & Value1

    End Sub
#End Region

#Region "前面"
    ''' <summary>
    ''' Toggles whether the window stays above other windows, with the button color marking the
    ''' pinned state.
    ''' </summary>
    Private Sub Bt_Front_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Front.Click
        If Me.TopMost = False Then
            Me.Bt_Front.BackColor = Color.FromArgb(128, 128, 255)
            Me.TopMost = True     ' 全てのウィンドウを違反最前面にする
        ElseIf Me.TopMost = True Then
            Me.Bt_Front.BackColor = Color.FromArgb(250, 250, 250)
            Me.TopMost = False
        End If
    End Sub
#End Region

End Class
