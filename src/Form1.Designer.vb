<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Bt_com = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PB_R = New System.Windows.Forms.PictureBox
        Me.PB_F = New System.Windows.Forms.PictureBox
        Me.PB03 = New System.Windows.Forms.PictureBox
        Me.PB02 = New System.Windows.Forms.PictureBox
        Me.PB01 = New System.Windows.Forms.PictureBox
        Me.PB00 = New System.Windows.Forms.PictureBox
        Me.Bt_powU = New System.Windows.Forms.Button
        Me.Bt_powS = New System.Windows.Forms.Button
        Me.Bt_powD = New System.Windows.Forms.Button
        Me.Bt_powK = New System.Windows.Forms.Button
        Me.Lb1_a = New System.Windows.Forms.Label
        Me.Lb_powU = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Lb_powD = New System.Windows.Forms.Label
        Me.Lb_powS = New System.Windows.Forms.Label
        Me.Lb_FR = New System.Windows.Forms.Label
        Me.Lb_Z0 = New System.Windows.Forms.Label
        Me.Lb_Z1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Lb_com1 = New System.Windows.Forms.Label
        Me.Lb_com2 = New System.Windows.Forms.Label
        Me.Lb_com3 = New System.Windows.Forms.Label
        Me.Tx_com1 = New System.Windows.Forms.TextBox
        Me.Tx_T1 = New System.Windows.Forms.Timer(Me.components)
        Me.Lb_com4 = New System.Windows.Forms.Label
        Me.Lb_TxM = New System.Windows.Forms.Label
        Me.Lb_Tx1a = New System.Windows.Forms.Label
        Me.Lb_Tx1b = New System.Windows.Forms.Label
        Me.Lb_T3a = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.Tx_TB1 = New System.Windows.Forms.TextBox
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.Tx_TB2 = New System.Windows.Forms.TextBox
        Me.Lb_TB1 = New System.Windows.Forms.Label
        Me.Lb_PA1 = New System.Windows.Forms.Label
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Lb_PA2 = New System.Windows.Forms.Label
        Me.Lb_PA3 = New System.Windows.Forms.Label
        Me.Lb_PA4 = New System.Windows.Forms.Label
        Me.Lb_PF1 = New System.Windows.Forms.Label
        Me.F_Tx1 = New System.Windows.Forms.Label
        Me.Lb_PWM_a = New System.Windows.Forms.Label
        Me.Lb_PWM_b = New System.Windows.Forms.Label
        Me.Lb_PWM_C = New System.Windows.Forms.Label
        Me.a_100F = New System.Windows.Forms.Label
        Me.Lb_Pow = New System.Windows.Forms.Label
        Me.a_100C = New System.Windows.Forms.Label
        Me.Lb_Data4 = New System.Windows.Forms.Label
        Me.F_Rx1 = New System.Windows.Forms.Label
        Me.F_Rx2 = New System.Windows.Forms.Label
        Me.RxData12 = New System.Windows.Forms.Label
        Me.RxData13 = New System.Windows.Forms.Label
        Me.CBox1 = New System.Windows.Forms.ComboBox
        Me.CBox2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TB_Z1 = New System.Windows.Forms.Label
        Me.TB_Z0 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Bt_Front = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.PB_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Bt_com
        '
        Me.Bt_com.Location = New System.Drawing.Point(2, 2)
        Me.Bt_com.Name = "Bt_com"
        Me.Bt_com.Size = New System.Drawing.Size(46, 46)
        Me.Bt_com.TabIndex = 0
        Me.Bt_com.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(50, 5)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(70, 40)
        Me.ListBox1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Bt_com)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.PB_R)
        Me.Panel1.Controls.Add(Me.PB_F)
        Me.Panel1.Location = New System.Drawing.Point(5, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(210, 50)
        Me.Panel1.TabIndex = 3
        '
        'PB_R
        '
        Me.PB_R.Location = New System.Drawing.Point(166, 5)
        Me.PB_R.Name = "PB_R"
        Me.PB_R.Size = New System.Drawing.Size(42, 42)
        Me.PB_R.TabIndex = 5
        Me.PB_R.TabStop = False
        '
        'PB_F
        '
        Me.PB_F.Location = New System.Drawing.Point(124, 5)
        Me.PB_F.Name = "PB_F"
        Me.PB_F.Size = New System.Drawing.Size(42, 42)
        Me.PB_F.TabIndex = 5
        Me.PB_F.TabStop = False
        '
        'PB03
        '
        Me.PB03.Location = New System.Drawing.Point(5, 66)
        Me.PB03.Name = "PB03"
        Me.PB03.Size = New System.Drawing.Size(60, 80)
        Me.PB03.TabIndex = 5
        Me.PB03.TabStop = False
        '
        'PB02
        '
        Me.PB02.Location = New System.Drawing.Point(65, 66)
        Me.PB02.Name = "PB02"
        Me.PB02.Size = New System.Drawing.Size(60, 80)
        Me.PB02.TabIndex = 5
        Me.PB02.TabStop = False
        '
        'PB01
        '
        Me.PB01.Location = New System.Drawing.Point(125, 66)
        Me.PB01.Name = "PB01"
        Me.PB01.Size = New System.Drawing.Size(60, 80)
        Me.PB01.TabIndex = 5
        Me.PB01.TabStop = False
        '
        'PB00
        '
        Me.PB00.Location = New System.Drawing.Point(185, 66)
        Me.PB00.Name = "PB00"
        Me.PB00.Size = New System.Drawing.Size(30, 80)
        Me.PB00.TabIndex = 5
        Me.PB00.TabStop = False
        '
        'Bt_powU
        '
        Me.Bt_powU.Location = New System.Drawing.Point(5, 150)
        Me.Bt_powU.Name = "Bt_powU"
        Me.Bt_powU.Size = New System.Drawing.Size(105, 40)
        Me.Bt_powU.TabIndex = 6
        Me.Bt_powU.Text = "加　速"
        Me.Bt_powU.UseVisualStyleBackColor = True
        '
        'Bt_powS
        '
        Me.Bt_powS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Bt_powS.Location = New System.Drawing.Point(110, 190)
        Me.Bt_powS.Name = "Bt_powS"
        Me.Bt_powS.Size = New System.Drawing.Size(105, 40)
        Me.Bt_powS.TabIndex = 6
        Me.Bt_powS.Text = "停　止"
        Me.Bt_powS.UseVisualStyleBackColor = False
        '
        'Bt_powD
        '
        Me.Bt_powD.Location = New System.Drawing.Point(5, 190)
        Me.Bt_powD.Name = "Bt_powD"
        Me.Bt_powD.Size = New System.Drawing.Size(105, 40)
        Me.Bt_powD.TabIndex = 6
        Me.Bt_powD.Text = "減　速"
        Me.Bt_powD.UseVisualStyleBackColor = True
        '
        'Bt_powK
        '
        Me.Bt_powK.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Bt_powK.Location = New System.Drawing.Point(110, 150)
        Me.Bt_powK.Name = "Bt_powK"
        Me.Bt_powK.Size = New System.Drawing.Size(105, 40)
        Me.Bt_powK.TabIndex = 6
        Me.Bt_powK.Text = "前進・後退"
        Me.Bt_powK.UseVisualStyleBackColor = False
        '
        'Lb1_a
        '
        Me.Lb1_a.AutoSize = True
        Me.Lb1_a.Location = New System.Drawing.Point(5, 173)
        Me.Lb1_a.Name = "Lb1_a"
        Me.Lb1_a.Size = New System.Drawing.Size(17, 12)
        Me.Lb1_a.TabIndex = 7
        Me.Lb1_a.Text = "1a"
        '
        'Lb_powU
        '
        Me.Lb_powU.AutoSize = True
        Me.Lb_powU.Location = New System.Drawing.Point(20, 173)
        Me.Lb_powU.Name = "Lb_powU"
        Me.Lb_powU.Size = New System.Drawing.Size(33, 12)
        Me.Lb_powU.TabIndex = 7
        Me.Lb_powU.Text = "powU"
        '
        'Timer1
        '
        '
        'Lb_powD
        '
        Me.Lb_powD.AutoSize = True
        Me.Lb_powD.Location = New System.Drawing.Point(50, 173)
        Me.Lb_powD.Name = "Lb_powD"
        Me.Lb_powD.Size = New System.Drawing.Size(33, 12)
        Me.Lb_powD.TabIndex = 7
        Me.Lb_powD.Text = "powD"
        '
        'Lb_powS
        '
        Me.Lb_powS.AutoSize = True
        Me.Lb_powS.Location = New System.Drawing.Point(6, 188)
        Me.Lb_powS.Name = "Lb_powS"
        Me.Lb_powS.Size = New System.Drawing.Size(32, 12)
        Me.Lb_powS.TabIndex = 7
        Me.Lb_powS.Text = "powS"
        '
        'Lb_FR
        '
        Me.Lb_FR.AutoSize = True
        Me.Lb_FR.Location = New System.Drawing.Point(150, 173)
        Me.Lb_FR.Name = "Lb_FR"
        Me.Lb_FR.Size = New System.Drawing.Size(20, 12)
        Me.Lb_FR.TabIndex = 7
        Me.Lb_FR.Text = "FR"
        '
        'Lb_Z0
        '
        Me.Lb_Z0.AutoSize = True
        Me.Lb_Z0.Location = New System.Drawing.Point(110, 173)
        Me.Lb_Z0.Name = "Lb_Z0"
        Me.Lb_Z0.Size = New System.Drawing.Size(18, 12)
        Me.Lb_Z0.TabIndex = 7
        Me.Lb_Z0.Text = "Z0"
        '
        'Lb_Z1
        '
        Me.Lb_Z1.AutoSize = True
        Me.Lb_Z1.Location = New System.Drawing.Point(130, 173)
        Me.Lb_Z1.Name = "Lb_Z1"
        Me.Lb_Z1.Size = New System.Drawing.Size(18, 12)
        Me.Lb_Z1.TabIndex = 7
        Me.Lb_Z1.Text = "Z1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(120, 355)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "模型制御ラボ"
        '
        'SerialPort1
        '
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 500
        '
        'Lb_com1
        '
        Me.Lb_com1.AutoSize = True
        Me.Lb_com1.Location = New System.Drawing.Point(9, 200)
        Me.Lb_com1.Name = "Lb_com1"
        Me.Lb_com1.Size = New System.Drawing.Size(32, 12)
        Me.Lb_com1.TabIndex = 10
        Me.Lb_com1.Text = "com1"
        '
        'Lb_com2
        '
        Me.Lb_com2.AutoSize = True
        Me.Lb_com2.Location = New System.Drawing.Point(30, 200)
        Me.Lb_com2.Name = "Lb_com2"
        Me.Lb_com2.Size = New System.Drawing.Size(32, 12)
        Me.Lb_com2.TabIndex = 10
        Me.Lb_com2.Text = "com2"
        '
        'Lb_com3
        '
        Me.Lb_com3.AutoSize = True
        Me.Lb_com3.Location = New System.Drawing.Point(58, 200)
        Me.Lb_com3.Name = "Lb_com3"
        Me.Lb_com3.Size = New System.Drawing.Size(32, 12)
        Me.Lb_com3.TabIndex = 10
        Me.Lb_com3.Text = "com3"
        '
        'Tx_com1
        '
        Me.Tx_com1.BackColor = System.Drawing.Color.White
        Me.Tx_com1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tx_com1.Location = New System.Drawing.Point(7, 52)
        Me.Tx_com1.Name = "Tx_com1"
        Me.Tx_com1.Size = New System.Drawing.Size(206, 12)
        Me.Tx_com1.TabIndex = 11
        Me.Tx_com1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tx_T1
        '
        Me.Tx_T1.Enabled = True
        '
        'Lb_com4
        '
        Me.Lb_com4.AutoSize = True
        Me.Lb_com4.Location = New System.Drawing.Point(12, 70)
        Me.Lb_com4.Name = "Lb_com4"
        Me.Lb_com4.Size = New System.Drawing.Size(32, 12)
        Me.Lb_com4.TabIndex = 12
        Me.Lb_com4.Text = "com4"
        '
        'Lb_TxM
        '
        Me.Lb_TxM.AutoSize = True
        Me.Lb_TxM.Location = New System.Drawing.Point(17, 82)
        Me.Lb_TxM.Name = "Lb_TxM"
        Me.Lb_TxM.Size = New System.Drawing.Size(27, 12)
        Me.Lb_TxM.TabIndex = 12
        Me.Lb_TxM.Text = "TxM"
        '
        'Lb_Tx1a
        '
        Me.Lb_Tx1a.AutoSize = True
        Me.Lb_Tx1a.Location = New System.Drawing.Point(18, 94)
        Me.Lb_Tx1a.Name = "Lb_Tx1a"
        Me.Lb_Tx1a.Size = New System.Drawing.Size(30, 12)
        Me.Lb_Tx1a.TabIndex = 12
        Me.Lb_Tx1a.Text = "Tx1a"
        '
        'Lb_Tx1b
        '
        Me.Lb_Tx1b.AutoSize = True
        Me.Lb_Tx1b.Location = New System.Drawing.Point(18, 107)
        Me.Lb_Tx1b.Name = "Lb_Tx1b"
        Me.Lb_Tx1b.Size = New System.Drawing.Size(30, 12)
        Me.Lb_Tx1b.TabIndex = 12
        Me.Lb_Tx1b.Text = "Tx1b"
        '
        'Lb_T3a
        '
        Me.Lb_T3a.AutoSize = True
        Me.Lb_T3a.Location = New System.Drawing.Point(18, 119)
        Me.Lb_T3a.Name = "Lb_T3a"
        Me.Lb_T3a.Size = New System.Drawing.Size(24, 12)
        Me.Lb_T3a.TabIndex = 12
        Me.Lb_T3a.Text = "T3a"
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.Color.White
        Me.TrackBar1.LargeChange = 100
        Me.TrackBar1.Location = New System.Drawing.Point(5, 300)
        Me.TrackBar1.Maximum = 240
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(210, 45)
        Me.TrackBar1.TabIndex = 54
        Me.TrackBar1.TickFrequency = 10
        '
        'Tx_TB1
        '
        Me.Tx_TB1.BackColor = System.Drawing.Color.White
        Me.Tx_TB1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tx_TB1.Location = New System.Drawing.Point(12, 22)
        Me.Tx_TB1.Name = "Tx_TB1"
        Me.Tx_TB1.Size = New System.Drawing.Size(80, 12)
        Me.Tx_TB1.TabIndex = 11
        Me.Tx_TB1.Text = "数値 = 000"
        '
        'Timer4
        '
        Me.Timer4.Enabled = True
        Me.Timer4.Interval = 50
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(95, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 12)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "PWM周波数"
        '
        'Tx_TB2
        '
        Me.Tx_TB2.BackColor = System.Drawing.Color.White
        Me.Tx_TB2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tx_TB2.Location = New System.Drawing.Point(159, 22)
        Me.Tx_TB2.Name = "Tx_TB2"
        Me.Tx_TB2.Size = New System.Drawing.Size(40, 12)
        Me.Tx_TB2.TabIndex = 11
        Me.Tx_TB2.Text = "0Hz"
        Me.Tx_TB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb_TB1
        '
        Me.Lb_TB1.AutoSize = True
        Me.Lb_TB1.Location = New System.Drawing.Point(18, 131)
        Me.Lb_TB1.Name = "Lb_TB1"
        Me.Lb_TB1.Size = New System.Drawing.Size(42, 12)
        Me.Lb_TB1.TabIndex = 12
        Me.Lb_TB1.Text = "Lb_TB1"
        '
        'Lb_PA1
        '
        Me.Lb_PA1.AutoSize = True
        Me.Lb_PA1.Location = New System.Drawing.Point(82, 173)
        Me.Lb_PA1.Name = "Lb_PA1"
        Me.Lb_PA1.Size = New System.Drawing.Size(26, 12)
        Me.Lb_PA1.TabIndex = 69
        Me.Lb_PA1.Text = "PA1"
        '
        'Timer5
        '
        '
        'Lb_PA2
        '
        Me.Lb_PA2.AutoSize = True
        Me.Lb_PA2.Location = New System.Drawing.Point(84, 185)
        Me.Lb_PA2.Name = "Lb_PA2"
        Me.Lb_PA2.Size = New System.Drawing.Size(26, 12)
        Me.Lb_PA2.TabIndex = 69
        Me.Lb_PA2.Text = "PA2"
        '
        'Lb_PA3
        '
        Me.Lb_PA3.AutoSize = True
        Me.Lb_PA3.Location = New System.Drawing.Point(84, 200)
        Me.Lb_PA3.Name = "Lb_PA3"
        Me.Lb_PA3.Size = New System.Drawing.Size(26, 12)
        Me.Lb_PA3.TabIndex = 69
        Me.Lb_PA3.Text = "PA3"
        '
        'Lb_PA4
        '
        Me.Lb_PA4.AutoSize = True
        Me.Lb_PA4.Location = New System.Drawing.Point(165, 197)
        Me.Lb_PA4.Name = "Lb_PA4"
        Me.Lb_PA4.Size = New System.Drawing.Size(26, 12)
        Me.Lb_PA4.TabIndex = 69
        Me.Lb_PA4.Text = "PA4"
        '
        'Lb_PF1
        '
        Me.Lb_PF1.AutoSize = True
        Me.Lb_PF1.Location = New System.Drawing.Point(67, 185)
        Me.Lb_PF1.Name = "Lb_PF1"
        Me.Lb_PF1.Size = New System.Drawing.Size(25, 12)
        Me.Lb_PF1.TabIndex = 69
        Me.Lb_PF1.Text = "PF1"
        '
        'F_Tx1
        '
        Me.F_Tx1.AutoSize = True
        Me.F_Tx1.Location = New System.Drawing.Point(178, 161)
        Me.F_Tx1.Name = "F_Tx1"
        Me.F_Tx1.Size = New System.Drawing.Size(35, 12)
        Me.F_Tx1.TabIndex = 70
        Me.F_Tx1.Text = "F_Tx1"
        '
        'Lb_PWM_a
        '
        Me.Lb_PWM_a.AutoSize = True
        Me.Lb_PWM_a.Location = New System.Drawing.Point(6, 161)
        Me.Lb_PWM_a.Name = "Lb_PWM_a"
        Me.Lb_PWM_a.Size = New System.Drawing.Size(56, 12)
        Me.Lb_PWM_a.TabIndex = 71
        Me.Lb_PWM_a.Text = "Lb_PWM_a"
        '
        'Lb_PWM_b
        '
        Me.Lb_PWM_b.AutoSize = True
        Me.Lb_PWM_b.Location = New System.Drawing.Point(63, 161)
        Me.Lb_PWM_b.Name = "Lb_PWM_b"
        Me.Lb_PWM_b.Size = New System.Drawing.Size(56, 12)
        Me.Lb_PWM_b.TabIndex = 71
        Me.Lb_PWM_b.Text = "Lb_PWM_b"
        '
        'Lb_PWM_C
        '
        Me.Lb_PWM_C.AutoSize = True
        Me.Lb_PWM_C.Location = New System.Drawing.Point(117, 161)
        Me.Lb_PWM_C.Name = "Lb_PWM_C"
        Me.Lb_PWM_C.Size = New System.Drawing.Size(58, 12)
        Me.Lb_PWM_C.TabIndex = 71
        Me.Lb_PWM_C.Text = "Lb_PWM_C"
        '
        'a_100F
        '
        Me.a_100F.AutoSize = True
        Me.a_100F.Location = New System.Drawing.Point(161, 173)
        Me.a_100F.Name = "a_100F"
        Me.a_100F.Size = New System.Drawing.Size(40, 12)
        Me.a_100F.TabIndex = 71
        Me.a_100F.Text = "a_100F"
        '
        'Lb_Pow
        '
        Me.Lb_Pow.AutoSize = True
        Me.Lb_Pow.Location = New System.Drawing.Point(41, 188)
        Me.Lb_Pow.Name = "Lb_Pow"
        Me.Lb_Pow.Size = New System.Drawing.Size(42, 12)
        Me.Lb_Pow.TabIndex = 71
        Me.Lb_Pow.Text = "Lb_Pow"
        '
        'a_100C
        '
        Me.a_100C.AutoSize = True
        Me.a_100C.Location = New System.Drawing.Point(37, 188)
        Me.a_100C.Name = "a_100C"
        Me.a_100C.Size = New System.Drawing.Size(41, 12)
        Me.a_100C.TabIndex = 71
        Me.a_100C.Text = "a_100C"
        '
        'Lb_Data4
        '
        Me.Lb_Data4.AutoSize = True
        Me.Lb_Data4.Location = New System.Drawing.Point(84, 197)
        Me.Lb_Data4.Name = "Lb_Data4"
        Me.Lb_Data4.Size = New System.Drawing.Size(51, 12)
        Me.Lb_Data4.TabIndex = 72
        Me.Lb_Data4.Text = "Lb_Data4"
        '
        'F_Rx1
        '
        Me.F_Rx1.AutoSize = True
        Me.F_Rx1.Location = New System.Drawing.Point(165, 185)
        Me.F_Rx1.Name = "F_Rx1"
        Me.F_Rx1.Size = New System.Drawing.Size(36, 12)
        Me.F_Rx1.TabIndex = 73
        Me.F_Rx1.Text = "F_Rx1"
        '
        'F_Rx2
        '
        Me.F_Rx2.AutoSize = True
        Me.F_Rx2.Location = New System.Drawing.Point(165, 200)
        Me.F_Rx2.Name = "F_Rx2"
        Me.F_Rx2.Size = New System.Drawing.Size(36, 12)
        Me.F_Rx2.TabIndex = 73
        Me.F_Rx2.Text = "F_Rx2"
        '
        'RxData12
        '
        Me.RxData12.AutoSize = True
        Me.RxData12.Location = New System.Drawing.Point(108, 185)
        Me.RxData12.Name = "RxData12"
        Me.RxData12.Size = New System.Drawing.Size(55, 12)
        Me.RxData12.TabIndex = 73
        Me.RxData12.Text = "RxData12"
        '
        'RxData13
        '
        Me.RxData13.AutoSize = True
        Me.RxData13.Location = New System.Drawing.Point(109, 197)
        Me.RxData13.Name = "RxData13"
        Me.RxData13.Size = New System.Drawing.Size(55, 12)
        Me.RxData13.TabIndex = 73
        Me.RxData13.Text = "RxData13"
        '
        'CBox1
        '
        Me.CBox1.FormattingEnabled = True
        Me.CBox1.Location = New System.Drawing.Point(56, 234)
        Me.CBox1.Name = "CBox1"
        Me.CBox1.Size = New System.Drawing.Size(40, 20)
        Me.CBox1.TabIndex = 74
        '
        'CBox2
        '
        Me.CBox2.FormattingEnabled = True
        Me.CBox2.Location = New System.Drawing.Point(157, 234)
        Me.CBox2.Name = "CBox2"
        Me.CBox2.Size = New System.Drawing.Size(40, 20)
        Me.CBox2.TabIndex = 74
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 238)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "増減幅："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(112, 238)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 12)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "下限値："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(165, 12)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "PWM周波数設定 (モータートルク)"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Tx_TB2)
        Me.Panel2.Controls.Add(Me.Tx_TB1)
        Me.Panel2.Location = New System.Drawing.Point(2, 260)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(218, 90)
        Me.Panel2.TabIndex = 77
        '
        'TB_Z1
        '
        Me.TB_Z1.AutoSize = True
        Me.TB_Z1.Location = New System.Drawing.Point(133, 82)
        Me.TB_Z1.Name = "TB_Z1"
        Me.TB_Z1.Size = New System.Drawing.Size(37, 12)
        Me.TB_Z1.TabIndex = 78
        Me.TB_Z1.Text = "TB_Z1"
        '
        'TB_Z0
        '
        Me.TB_Z0.AutoSize = True
        Me.TB_Z0.Location = New System.Drawing.Point(134, 107)
        Me.TB_Z0.Name = "TB_Z0"
        Me.TB_Z0.Size = New System.Drawing.Size(37, 12)
        Me.TB_Z0.TabIndex = 78
        Me.TB_Z0.Text = "TB_Z0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(71, 355)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 12)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Ver-1.0"
        '
        'Bt_Front
        '
        Me.Bt_Front.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Bt_Front.Location = New System.Drawing.Point(2, 351)
        Me.Bt_Front.Name = "Bt_Front"
        Me.Bt_Front.Size = New System.Drawing.Size(50, 20)
        Me.Bt_Front.TabIndex = 79
        Me.Bt_Front.Text = "前 面"
        Me.Bt_Front.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(220, 372)
        Me.Controls.Add(Me.Bt_Front)
        Me.Controls.Add(Me.PB01)
        Me.Controls.Add(Me.TB_Z0)
        Me.Controls.Add(Me.TB_Z1)
        Me.Controls.Add(Me.CBox2)
        Me.Controls.Add(Me.CBox1)
        Me.Controls.Add(Me.Bt_powS)
        Me.Controls.Add(Me.Bt_powK)
        Me.Controls.Add(Me.Bt_powU)
        Me.Controls.Add(Me.Bt_powD)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RxData13)
        Me.Controls.Add(Me.RxData12)
        Me.Controls.Add(Me.F_Rx2)
        Me.Controls.Add(Me.F_Rx1)
        Me.Controls.Add(Me.Lb_Data4)
        Me.Controls.Add(Me.Lb_Pow)
        Me.Controls.Add(Me.a_100C)
        Me.Controls.Add(Me.a_100F)
        Me.Controls.Add(Me.Lb_PWM_C)
        Me.Controls.Add(Me.Lb_PWM_b)
        Me.Controls.Add(Me.Lb_PWM_a)
        Me.Controls.Add(Me.F_Tx1)
        Me.Controls.Add(Me.Lb_PF1)
        Me.Controls.Add(Me.Lb_PA4)
        Me.Controls.Add(Me.Lb_PA3)
        Me.Controls.Add(Me.Lb_PA2)
        Me.Controls.Add(Me.Lb_PA1)
        Me.Controls.Add(Me.PB03)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Lb_TB1)
        Me.Controls.Add(Me.Lb_T3a)
        Me.Controls.Add(Me.Lb_Tx1b)
        Me.Controls.Add(Me.Lb_Tx1a)
        Me.Controls.Add(Me.Lb_TxM)
        Me.Controls.Add(Me.Lb_com4)
        Me.Controls.Add(Me.Tx_com1)
        Me.Controls.Add(Me.Lb_com3)
        Me.Controls.Add(Me.Lb_com2)
        Me.Controls.Add(Me.Lb_com1)
        Me.Controls.Add(Me.Lb_Z1)
        Me.Controls.Add(Me.Lb_Z0)
        Me.Controls.Add(Me.Lb_FR)
        Me.Controls.Add(Me.Lb_powS)
        Me.Controls.Add(Me.Lb_powD)
        Me.Controls.Add(Me.Lb_powU)
        Me.Controls.Add(Me.Lb1_a)
        Me.Controls.Add(Me.PB00)
        Me.Controls.Add(Me.PB02)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(236, 410)
        Me.MinimumSize = New System.Drawing.Size(236, 410)
        Me.Name = "Form1"
        Me.Text = "鉄模 A9600M"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PB_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Bt_com As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PB03 As System.Windows.Forms.PictureBox
    Friend WithEvents PB02 As System.Windows.Forms.PictureBox
    Friend WithEvents PB01 As System.Windows.Forms.PictureBox
    Friend WithEvents PB00 As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_powU As System.Windows.Forms.Button
    Friend WithEvents Bt_powS As System.Windows.Forms.Button
    Friend WithEvents Bt_powD As System.Windows.Forms.Button
    Friend WithEvents Bt_powK As System.Windows.Forms.Button
    Friend WithEvents PB_R As System.Windows.Forms.PictureBox
    Friend WithEvents PB_F As System.Windows.Forms.PictureBox
    Friend WithEvents Lb1_a As System.Windows.Forms.Label
    Friend WithEvents Lb_powU As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Lb_powD As System.Windows.Forms.Label
    Friend WithEvents Lb_powS As System.Windows.Forms.Label
    Friend WithEvents Lb_FR As System.Windows.Forms.Label
    Friend WithEvents Lb_Z0 As System.Windows.Forms.Label
    Friend WithEvents Lb_Z1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Lb_com1 As System.Windows.Forms.Label
    Friend WithEvents Lb_com2 As System.Windows.Forms.Label
    Friend WithEvents Lb_com3 As System.Windows.Forms.Label
    Friend WithEvents Tx_com1 As System.Windows.Forms.TextBox
    Friend WithEvents Tx_T1 As System.Windows.Forms.Timer
    Friend WithEvents Lb_com4 As System.Windows.Forms.Label
    Friend WithEvents Lb_TxM As System.Windows.Forms.Label
    Friend WithEvents Lb_Tx1a As System.Windows.Forms.Label
    Friend WithEvents Lb_Tx1b As System.Windows.Forms.Label
    Friend WithEvents Lb_T3a As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Tx_TB1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tx_TB2 As System.Windows.Forms.TextBox
    Friend WithEvents Lb_TB1 As System.Windows.Forms.Label
    Friend WithEvents Lb_PA1 As System.Windows.Forms.Label
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Lb_PA2 As System.Windows.Forms.Label
    Friend WithEvents Lb_PA3 As System.Windows.Forms.Label
    Friend WithEvents Lb_PA4 As System.Windows.Forms.Label
    Friend WithEvents Lb_PF1 As System.Windows.Forms.Label
    Friend WithEvents F_Tx1 As System.Windows.Forms.Label
    Friend WithEvents Lb_PWM_a As System.Windows.Forms.Label
    Friend WithEvents Lb_PWM_b As System.Windows.Forms.Label
    Friend WithEvents Lb_PWM_C As System.Windows.Forms.Label
    Friend WithEvents a_100F As System.Windows.Forms.Label
    Friend WithEvents Lb_Pow As System.Windows.Forms.Label
    Friend WithEvents a_100C As System.Windows.Forms.Label
    Friend WithEvents Lb_Data4 As System.Windows.Forms.Label
    Friend WithEvents F_Rx1 As System.Windows.Forms.Label
    Friend WithEvents F_Rx2 As System.Windows.Forms.Label
    Friend WithEvents RxData12 As System.Windows.Forms.Label
    Friend WithEvents RxData13 As System.Windows.Forms.Label
    Friend WithEvents CBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TB_Z1 As System.Windows.Forms.Label
    Friend WithEvents TB_Z0 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Bt_Front As System.Windows.Forms.Button

End Class
