' Tests of Form1's jobs, each through the form as the program shows it, with its timers stopped and
' their ticks, clicks and mouse presses raised by hand. Prints a line per failure and, last,
' "N passed, N failed"; exits non-zero when any failed. The serial tests need modemlines.so preloaded.
Imports System.Drawing
Imports System.IO.Ports
Imports System.Reflection
Imports System.Windows.Forms
Imports Board
Imports Host
Imports WindowsApplication1

Module Tests

    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private Const Link As String = "/dev/ttyUSB8"
    ''' <summary>
    ''' A left-button single press at (0, 0), shared by every raised mouse-down, mouse-up and list
    ''' click.
    ''' </summary>
    Private ReadOnly Left As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
    ''' <summary>
    ''' The form under test, made afresh for each test in Main; every helper below reads it rather
    ''' than taking it as an argument.
    ''' </summary>
    Private F As Form1

    Function Main() As Integer
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        ' Module members default to Public, so Check, Raise and the other helpers come back too;
        ' the name prefix keeps them from running as tests.
        For Each test As MethodInfo In GetType(Tests).GetMethods(BindingFlags.Static Or BindingFlags.Public)
            If Not test.Name.StartsWith("Test") Then Continue For
            F = New Form1()
            F.Show()
            ' With every timer stopped, only ticks raised by hand move the form's state, so each
            ' test starts from the same point and counts its own ticks.
            For Each timer As Timer In New Timer() {F.Timer1, F.Timer2, F.Tx_T1, F.Timer4, F.Timer5}
                timer.Enabled = False
            Next
            Try
                test.Invoke(Nothing, Nothing)
                passed += 1
            Catch ex As TargetInvocationException
                failed += 1
                Console.WriteLine("FAIL " & test.Name & ": " & ex.GetBaseException().Message)
            Finally
                ' Runs on failure too, so the next test gets a new form and no link is left at
                ' Link.
                F.Dispose()
                RemoveLink(Link)
            End Try
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    Sub Check(ByVal ok As Boolean, ByVal what As String)
        If Not ok Then Throw New Exception(what)
    End Sub

    ''' <summary>Raises an event through the control's or timer's protected On... method.</summary>
    Sub Raise(ByVal target As Object, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        ' NonPublic lookup is needed because OnTick, OnClick and the mouse methods are protected;
        ' mouse methods need a MouseEventArgs such as Left, the others take EventArgs.Empty.
        target.GetType().GetMethod(name, Hidden).Invoke(target, New Object() {If(e, EventArgs.Empty)})
    End Sub

    Sub Tick(ByVal timer As Timer, Optional ByVal times As Integer = 1)
        For i As Integer = 1 To times
            Raise(timer, "OnTick")
        Next
    End Sub

    ''' <summary>True when the control shows the image of that name; each is one plain colour.</summary>
    Function Shows(ByVal control As Object, ByVal name As String) As Boolean
        ' One pixel at (1, 1) decides the match, as each image is a single colour; control.Image
        ' is late-bound, so any control with an Image works.
        Using expected As New Bitmap(Application.StartupPath & "/images/" & name & ".gif")
            Return CType(control.Image, Bitmap).GetPixel(1, 1) = expected.GetPixel(1, 1)
        End Using
    End Function

    Function Digits() As String
        Dim names As New List(Of String)
        ' Boxes are taken from the highest place down; Array.Find gives the first image name that
        ' matches, or Nothing. For a throttle of 7 the tests expect "10n 10n 107".
        For Each box As PictureBox In New PictureBox() {F.PB03, F.PB02, F.PB01}
            names.Add(Array.Find(New String() {"10n", "100", "101", "102", "103", "104", "105", "106", "107", "108", "109"}, Function(n) Shows(box, n)))
        Next
        Return String.Join(" ", names)
    End Function

    ''' <summary>Runs action and returns the text of the message box it shows, closed at once.</summary>
    Function Dialog(ByVal action As Action) As String
        Dim text As String = ""
        ' The timer ticks on the UI thread, so it fires while the message box's modal loop runs
        ' inside action; without a box it never finds one and "" comes back.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    ' Only the message box form has this private field, so other open forms are
                    ' left alone.
                    Dim field As FieldInfo = box.GetType().GetField("msgbox_text", Hidden)
                    If field IsNot Nothing Then
                        text = CStr(field.GetValue(box))
                        box.Close()
                    End If
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
        End Try
        Return text
    End Function

    Sub Throttle(ByVal start As String, ByVal ticks As Integer, ByVal expected As String)
        ' The label holds the throttle, so setting it gives the starting value for the ticks.
        F.Lb1_a.Text = start
        Tick(F.Timer1, ticks)
        Check(F.Lb1_a.Text = expected, start & " after " & ticks & " ticks gives " & F.Lb1_a.Text & ", not " & expected)
    End Sub

    Public Sub TestStart()
        Check(F.Text = "鉄模 A9600M", "title")
        Check(String.Join(",", F.CBox1.Items.Cast(Of String)) = "1,2,3,4,5,6,7,8,9,10" AndAlso F.CBox1.Text = "2", "増減幅")
        ' The lower-limit list is expected to be 0, 2, …, 40, that is Range(0, 21) doubled.
        Check(String.Join(",", F.CBox2.Items.Cast(Of String)) = String.Join(",", Enumerable.Range(0, 21).Select(Function(i) CStr(i * 2))) AndAlso F.CBox2.Text = "0", "下限値")
        Check(Shows(F.PB_F, "F_ON") AndAlso Shows(F.PB_R, "R_OFF"), "F lit, R not")
        Check(Digits() = "10n 10n 100", "digits " & Digits())
    End Sub

    Public Sub TestPortList()
        ' Timer2's tick is expected to rebuild the list only when the number of ports differs from
        ' Lb_com1; "99" forces a mismatch.
        Tick(F.Timer2)
        Check(String.Join(",", F.ListBox1.Items.Cast(Of String)) = String.Join(",", SerialPort.GetPortNames()), "ports listed")
        F.ListBox1.Items.Add("kept")
        Tick(F.Timer2)
        Check(F.ListBox1.Items.Contains("kept"), "list rebuilt though the count held")
        F.Lb_com1.Text = "99"
        Tick(F.Timer2)
        Check(Not F.ListBox1.Items.Contains("kept"), "list not rebuilt when the count changed")
    End Sub

    Public Sub TestThrottleUp()
        Raise(F.Bt_powU, "OnMouseDown", Left)
        ' Default step 2: 0 → 2 → 4. Index 2 selects step 3, and 98 + 3 stops at 100.
        Throttle("0", 2, "4")
        F.CBox1.SelectedIndex = 2
        Throttle("98", 1, "100")
        Throttle("100", 1, "100")
        ' Index 5 is a lower limit of 10, which must not hold back a rising throttle.
        F.CBox2.SelectedIndex = 5
        Throttle("98", 1, "100")
        Raise(F.Bt_powU, "OnMouseUp", Left)
        ' After the button is released a tick leaves the throttle alone.
        Throttle("50", 1, "50")
    End Sub

    Public Sub TestThrottleDown()
        Raise(F.Bt_powD, "OnMouseDown", Left)
        F.CBox1.SelectedIndex = 2
        ' Step 3: 4 → 1, then 1 → 0, and 0 stays at 0.
        Throttle("4", 1, "1")
        Throttle("1", 1, "0")
        Throttle("0", 1, "0")
        F.CBox1.SelectedIndex = 4
        F.CBox2.SelectedIndex = 5
        ' Step 5 with limit 10: 20 → 15, 12 stops at 10 rather than 7, and 8, already below the
        ' limit, is left at 8.
        Throttle("20", 1, "15")
        Throttle("12", 1, "10")
        Throttle("8", 1, "8")
        Raise(F.Bt_powD, "OnMouseUp", Left)
        Throttle("20", 1, "20")
    End Sub

    Public Sub TestDigitDisplay()
        Throttle("7", 1, "7")
        Check(Digits() = "10n 10n 107", "7 shows " & Digits())
        Throttle("40", 1, "40")
        Check(Digits() = "10n 104 100", "40 shows " & Digits())
        Throttle("100", 1, "100")
        Check(Digits() = "101 100 100", "100 shows " & Digits())
    End Sub

    Public Sub TestStop()
        Raise(F.Bt_powU, "OnMouseDown", Left)
        Raise(F.Bt_powS, "OnClick")
        ' Stop wins over the held button: after two ticks the throttle is 0, not rising.
        Throttle("50", 2, "0")
        Raise(F.Bt_powU, "OnMouseUp", Left)
        Raise(F.Bt_powU, "OnMouseDown", Left)
        ' A new press rises again from 0 by the default step of 2.
        Throttle("0", 1, "2")
    End Sub

    Public Sub TestDirection()
        Raise(F.Bt_powK, "OnClick")
        Check(F.Lb_FR.Text = "1" AndAlso Shows(F.PB_F, "F_OFF") AndAlso Shows(F.PB_R, "R_ON"), "reverse")
        Raise(F.Bt_powK, "OnClick")
        Check(F.Lb_FR.Text = "0" AndAlso Shows(F.PB_F, "F_ON") AndAlso Shows(F.PB_R, "R_OFF"), "forward")
    End Sub

    Public Sub TestSlider()
        F.TrackBar1.Value = 5
        ' Timer4 copies the slider into Lb_TB1 and Tx_TB1, the latter padded to three digits.
        Tick(F.Timer4)
        Check(F.Lb_TB1.Text = "5" AndAlso F.Tx_TB1.Text = "バー数値 = 005", F.Tx_TB1.Text)
    End Sub

    Public Sub TestFront()
        Raise(F.Bt_Front, "OnClick")
        Check(F.TopMost AndAlso F.Bt_Front.BackColor.ToArgb() = Color.FromArgb(128, 128, 255).ToArgb(), "on top")
        Raise(F.Bt_Front, "OnClick")
        Check(Not F.TopMost AndAlso F.Bt_Front.BackColor.ToArgb() = Color.FromArgb(250, 250, 250).ToArgb(), "not on top")
    End Sub

    Public Sub TestConnectWithoutPort()
        Check(Dialog(Sub() Raise(F.Bt_com, "OnClick")) = "接続先がありません", "message")
        Check(Not F.SerialPort1.IsOpen AndAlso Shows(F.Bt_com, "Pow_off"), "nothing opened")
    End Sub

    ''' <summary>Selects port in the list as a click would, then presses the power button.</summary>
    Function Press(ByVal port As String) As String
        Tick(F.Timer2)
        ' The pseudo-terminal link may not appear in GetPortNames, so it is added by hand; the
        ' form is expected to read the selection on a mouse click.
        If Not F.ListBox1.Items.Contains(port) Then F.ListBox1.Items.Add(port)
        F.ListBox1.SelectedItem = port
        Raise(F.ListBox1, "OnMouseClick", Left)
        Return Dialog(Sub() Raise(F.Bt_com, "OnClick"))
    End Function

    ''' <summary>Connects to a new pseudo-terminal linked at Link; returns its master.</summary>
    Function Connect() As Integer
        ' The link must exist before the power button opens it.
        Dim master As Integer = OpenPty(Link)
        Dim message As String = Press(Link)
        Check(message = "" AndAlso F.SerialPort1.IsOpen, "connect failed: " & message)
        Return master
    End Function

    Function ReadPacket(ByVal master As Integer) As String
        ' A byte that does not arrive within a second shows as -1, so a short packet fails the
        ' comparison instead of hanging.
        Return String.Join(",", Enumerable.Range(0, 6).Select(Function(i) ReadByte(master, 1000)))
    End Function

    Public Sub TestConnect()
        Connect()
        Check(F.SerialPort1.BaudRate = 9600, "baud rate")
        Check(Shows(F.Bt_com, "Pow_on") AndAlso F.Tx_com1.Text = Link & " で通信中", "status " & F.Tx_com1.Text)
    End Sub

    Public Sub TestConnectFailure()
        Check(Press("/dev/ttyUSB_none") <> "", "no error shown")
        Check(Not F.SerialPort1.IsOpen AndAlso Shows(F.Bt_com, "Pow_off"), "button not Pow_off")
    End Sub

    Public Sub TestTransmit()
        Dim master As Integer = Connect()
        F.Lb1_a.Text = "40"
        F.TrackBar1.Value = 120
        Tick(F.Timer4)
        Tick(F.Tx_T1)
        ' The packet is expected to be 254, throttle, slider, 0, direction, 0.
        Check(ReadPacket(master) = "254,40,120,0,0,0", "forward packet")
        Raise(F.Bt_powK, "OnClick")
        Tick(F.Tx_T1)
        ' Reverse is expected to send 32 as the direction byte.
        Check(ReadPacket(master) = "254,40,120,0,32,0", "reverse packet")
    End Sub

    ''' <summary>Writes frames to the program's port and raises DataReceived once all have arrived.</summary>
    Sub Receive(ByVal master As Integer, ByVal data As Byte())
        WriteBytes(master, data)
        Dim waited As Integer = 0
        ' Waits up to two seconds for every byte to be buffered, so one raised event sees the
        ' whole batch, as Host's pump would.
        Do While F.SerialPort1.BytesToRead < data.Length AndAlso waited < 2000
            Threading.Thread.Sleep(10)
            waited += 10
        Loop
        RaiseDataReceived(F.SerialPort1)
    End Sub

    Public Sub TestReceive()
        Dim master As Integer = Connect()
        ' A non-zero value here shows whether the nine frames reset it to 0.
        F.a_100C.Text = "3"
        ' A stray byte outside a frame, then nine frames whose ignored byte is 253.
        Dim nine As New List(Of Byte) From {7}
        For i As Integer = 1 To 9
            nine.AddRange(New Byte() {253, 253, 12, 34})
        Next
        Receive(master, nine.ToArray())
        ' Lets work the handler posted to the UI thread run before the check.
        Application.DoEvents()
        Check(F.Tx_TB2.Text = "0Hz" AndAlso F.a_100C.Text = "0", "after nine frames " & F.Tx_TB2.Text)
        Receive(master, New Byte() {253, 0, 12, 34})
        Application.DoEvents()
        ' Frame 253, 0, 12, 34 is expected to show as 12340 Hz.
        Check(F.Tx_TB2.Text = "12340Hz", "after ten frames " & F.Tx_TB2.Text)
    End Sub

    Public Sub TestNoAnswer()
        Connect()
        ' Five ticks with no answer from the pseudo-terminal are expected to pass quietly; the
        ' sixth shows the message.
        Check(Dialog(Sub() Tick(F.Timer2, 5)) = "", "message after five ticks")
        Check(Dialog(Sub() Tick(F.Timer2)) = "基板との通信ができません" & vbCrLf & "接続を確認して下さい", "no message after six ticks")
        ' The next transmit tick is expected to close the port after the warning.
        Tick(F.Tx_T1)
        Check(Not F.SerialPort1.IsOpen, "port still open")
    End Sub

    Public Sub TestDisconnect()
        Dim master As Integer = Connect()
        ' The board is still sending: the handler, on the port's thread, must return while the UI
        ' thread waits for it, as SerialPort.Close does on Windows.
        Dim handler As New Threading.Thread(Sub() Receive(master, New Byte() {253, 0, 12, 34}))
        handler.Start()
        ' The UI thread does not pump here for up to three seconds, so a handler that needs it
        ' cannot finish in time.
        Dim returned As Boolean = handler.Join(3000)
        ' Pumps until the handler ends either way, so no thread outlives the test.
        Do Until handler.Join(10)
            Application.DoEvents()
        Loop
        Check(returned, "the receive handler waits on the UI thread")
        F.Tx_TB2.Text = "12340Hz"
        ' The click is expected to leave the port open and close it on the next transmit tick,
        ' which then resets the status texts.
        Raise(F.Bt_com, "OnClick")
        Check(F.SerialPort1.IsOpen, "closed before the tick")
        Tick(F.Tx_T1)
        Check(Not F.SerialPort1.IsOpen AndAlso Shows(F.Bt_com, "Pow_off"), "port not closed")
        Check(F.Tx_com1.Text = "" AndAlso F.Tx_TB2.Text = "0Hz", "status not cleared")
    End Sub

End Module
