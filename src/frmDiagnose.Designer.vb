<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagnose
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblSerialNo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lblConnected = New System.Windows.Forms.Label
        Me.LstResult = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblManufacturer = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.button8 = New System.Windows.Forms.Button
        Me.button10 = New System.Windows.Forms.Button
        Me.button11 = New System.Windows.Forms.Button
        Me.label9 = New System.Windows.Forms.Label
        Me.pnlGreen = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlYellow = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlRed = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtQuantity = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btn = New System.Windows.Forms.Button
        Me.btnTestInput = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.picConfig = New System.Windows.Forms.PictureBox
        Me.picOut = New System.Windows.Forms.PictureBox
        Me.PicInput = New System.Windows.Forms.PictureBox
        Me.picComm = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picComm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSerialNo
        '
        Me.lblSerialNo.AutoEllipsis = True
        Me.lblSerialNo.BackColor = System.Drawing.Color.Yellow
        Me.lblSerialNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblSerialNo.ForeColor = System.Drawing.Color.Red
        Me.lblSerialNo.Location = New System.Drawing.Point(164, 79)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(354, 22)
        Me.lblSerialNo.TabIndex = 71
        Me.lblSerialNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(15, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 16)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Terminal Connectivity : "
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(8, 384)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(104, 39)
        Me.btnPrint.TabIndex = 67
        Me.btnPrint.Text = "PRINT"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(8, 339)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(104, 39)
        Me.btnClear.TabIndex = 63
        Me.btnClear.Text = "CLEAR RESULT"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 429)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 39)
        Me.Button1.TabIndex = 66
        Me.Button1.Text = "EMAIL RESULT"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblConnected
        '
        Me.lblConnected.BackColor = System.Drawing.Color.Black
        Me.lblConnected.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblConnected.ForeColor = System.Drawing.Color.White
        Me.lblConnected.Location = New System.Drawing.Point(165, 107)
        Me.lblConnected.Name = "lblConnected"
        Me.lblConnected.Size = New System.Drawing.Size(353, 28)
        Me.lblConnected.TabIndex = 68
        Me.lblConnected.Text = "TERMINAL :: NOT AVAILABLE"
        Me.lblConnected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LstResult
        '
        Me.LstResult.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LstResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LstResult.FormattingEnabled = True
        Me.LstResult.ItemHeight = 16
        Me.LstResult.Location = New System.Drawing.Point(118, 146)
        Me.LstResult.Name = "LstResult"
        Me.LstResult.Size = New System.Drawing.Size(358, 388)
        Me.LstResult.TabIndex = 65
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(14, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "Serial Number :"
        '
        'lblManufacturer
        '
        Me.lblManufacturer.AutoEllipsis = True
        Me.lblManufacturer.BackColor = System.Drawing.Color.Black
        Me.lblManufacturer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblManufacturer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblManufacturer.ForeColor = System.Drawing.Color.White
        Me.lblManufacturer.Location = New System.Drawing.Point(164, 50)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(354, 25)
        Me.lblManufacturer.TabIndex = 61
        Me.lblManufacturer.Text = "Velrelor MSC Sdn Bhd"
        Me.lblManufacturer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(15, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 16)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Manufacturer :"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(10, 155)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 39)
        Me.Button2.TabIndex = 73
        Me.Button2.Text = "Comm DIAGNOSTIC"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Yellow
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(161, 77)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(357, 26)
        Me.TextBox1.TabIndex = 75
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 474)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 39)
        Me.Button4.TabIndex = 76
        Me.Button4.Text = "CLOSE"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.BackColor = System.Drawing.Color.Lime
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(6, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(948, 25)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "EST-PT2 TERMINAL DIAGNOSTIC"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(18, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(948, 25)
        Me.Label7.TabIndex = 78
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.button8)
        Me.Panel1.Controls.Add(Me.button10)
        Me.Panel1.Controls.Add(Me.button11)
        Me.Panel1.Controls.Add(Me.label9)
        Me.Panel1.Controls.Add(Me.pnlGreen)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.pnlYellow)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.pnlRed)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtQuantity)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(480, 146)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(309, 386)
        Me.Panel1.TabIndex = 82
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(4, 263)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(304, 22)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "Single Output Tower Light & Buzzer"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(208, 297)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(84, 38)
        Me.Button7.TabIndex = 47
        Me.Button7.Text = "GREEN"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(101, 339)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(191, 38)
        Me.Button6.TabIndex = 46
        Me.Button6.Text = "OFF ALL TOWER LIGHT"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'button8
        '
        Me.button8.Location = New System.Drawing.Point(7, 339)
        Me.button8.Name = "button8"
        Me.button8.Size = New System.Drawing.Size(88, 38)
        Me.button8.TabIndex = 45
        Me.button8.Text = "BUZZER ON"
        Me.button8.UseVisualStyleBackColor = True
        '
        'button10
        '
        Me.button10.Location = New System.Drawing.Point(112, 297)
        Me.button10.Name = "button10"
        Me.button10.Size = New System.Drawing.Size(87, 38)
        Me.button10.TabIndex = 43
        Me.button10.Text = "RED"
        Me.button10.UseVisualStyleBackColor = True
        '
        'button11
        '
        Me.button11.Location = New System.Drawing.Point(9, 297)
        Me.button11.Name = "button11"
        Me.button11.Size = New System.Drawing.Size(87, 38)
        Me.button11.TabIndex = 42
        Me.button11.Text = "YELLOW"
        Me.button11.UseVisualStyleBackColor = True
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label9.Location = New System.Drawing.Point(162, 213)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(56, 16)
        Me.label9.TabIndex = 29
        Me.label9.Text = "GREEN"
        '
        'pnlGreen
        '
        Me.pnlGreen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGreen.Location = New System.Drawing.Point(122, 213)
        Me.pnlGreen.Name = "pnlGreen"
        Me.pnlGreen.Size = New System.Drawing.Size(34, 35)
        Me.pnlGreen.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(162, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 16)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "YELLOW"
        '
        'pnlYellow
        '
        Me.pnlYellow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlYellow.Location = New System.Drawing.Point(122, 162)
        Me.pnlYellow.Name = "pnlYellow"
        Me.pnlYellow.Size = New System.Drawing.Size(34, 35)
        Me.pnlYellow.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(162, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "RED"
        '
        'pnlRed
        '
        Me.pnlRed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRed.Location = New System.Drawing.Point(122, 108)
        Me.pnlRed.Name = "pnlRed"
        Me.pnlRed.Size = New System.Drawing.Size(34, 35)
        Me.pnlRed.TabIndex = 24
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Black
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(3, 77)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(304, 22)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Input Tower Light"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(3, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(304, 22)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "INPUT : PULSE"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQuantity
        '
        Me.txtQuantity.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQuantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantity.ForeColor = System.Drawing.Color.Yellow
        Me.txtQuantity.Location = New System.Drawing.Point(92, 34)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(193, 35)
        Me.txtQuantity.TabIndex = 20
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "QUANTITY :"
        '
        'btn
        '
        Me.btn.Location = New System.Drawing.Point(8, 244)
        Me.btn.Name = "btn"
        Me.btn.Size = New System.Drawing.Size(104, 38)
        Me.btn.TabIndex = 50
        Me.btn.Text = "TEST OUTPUT"
        Me.btn.UseVisualStyleBackColor = True
        '
        'btnTestInput
        '
        Me.btnTestInput.Location = New System.Drawing.Point(8, 200)
        Me.btnTestInput.Name = "btnTestInput"
        Me.btnTestInput.Size = New System.Drawing.Size(104, 38)
        Me.btnTestInput.TabIndex = 49
        Me.btnTestInput.Text = "TEST INPUT"
        Me.btnTestInput.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(8, 288)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(104, 39)
        Me.Button12.TabIndex = 83
        Me.Button12.Text = "CONFIGURE PT2"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(-1, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(153, 22)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = "TEST RESULT"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.picConfig)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.picOut)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.PicInput)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.picComm)
        Me.Panel2.Location = New System.Drawing.Point(805, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(161, 491)
        Me.Panel2.TabIndex = 85
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Black
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(-1, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(153, 22)
        Me.Label13.TabIndex = 86
        Me.Label13.Text = "Comm DIAGNOSTIC"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(0, 153)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(153, 22)
        Me.Label14.TabIndex = 88
        Me.Label14.Text = "INPUT TEST"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(0, 259)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(153, 22)
        Me.Label15.TabIndex = 90
        Me.Label15.Text = "OUTPUT TEST"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Black
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(0, 385)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(153, 22)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "Configuration"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picConfig
        '
        Me.picConfig.BackgroundImage = My.Resources.Resources.XConfig
        Me.picConfig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picConfig.Location = New System.Drawing.Point(4, 410)
        Me.picConfig.Name = "picConfig"
        Me.picConfig.Size = New System.Drawing.Size(146, 75)
        Me.picConfig.TabIndex = 91
        Me.picConfig.TabStop = False
        '
        'picOut
        '
        Me.picOut.BackgroundImage = My.Resources.Resources.Picture11
        Me.picOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picOut.Location = New System.Drawing.Point(4, 284)
        Me.picOut.Name = "picOut"
        Me.picOut.Size = New System.Drawing.Size(146, 75)
        Me.picOut.TabIndex = 89
        Me.picOut.TabStop = False
        '
        'PicInput
        '
        Me.PicInput.BackgroundImage = My.Resources.Resources.Picture11
        Me.PicInput.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicInput.Location = New System.Drawing.Point(3, 178)
        Me.PicInput.Name = "PicInput"
        Me.PicInput.Size = New System.Drawing.Size(146, 75)
        Me.PicInput.TabIndex = 87
        Me.PicInput.TabStop = False
        '
        'picComm
        '
        Me.picComm.BackgroundImage = My.Resources.Resources.Picture11
        Me.picComm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picComm.Location = New System.Drawing.Point(3, 63)
        Me.picComm.Name = "picComm"
        Me.picComm.Size = New System.Drawing.Size(146, 81)
        Me.picComm.TabIndex = 80
        Me.picComm.TabStop = False
        '
        'frmDiagnose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 538)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.btnTestInput)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lblSerialNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblConnected)
        Me.Controls.Add(Me.LstResult)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblManufacturer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmDiagnose"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "VELRELOR ESTPT2 DIAGNOSTIC TOOL"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.picConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picComm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblConnected As System.Windows.Forms.Label
    Friend WithEvents LstResult As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents picComm As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents btnTestInput As System.Windows.Forms.Button
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Button7 As System.Windows.Forms.Button
    Private WithEvents Button6 As System.Windows.Forms.Button
    Private WithEvents button8 As System.Windows.Forms.Button
    Private WithEvents button10 As System.Windows.Forms.Button
    Private WithEvents button11 As System.Windows.Forms.Button
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents pnlGreen As System.Windows.Forms.Panel
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents pnlYellow As System.Windows.Forms.Panel
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents pnlRed As System.Windows.Forms.Panel
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents txtQuantity As System.Windows.Forms.TextBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents btn As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Private WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PicInput As System.Windows.Forms.PictureBox
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents picOut As System.Windows.Forms.PictureBox
    Private WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents picConfig As System.Windows.Forms.PictureBox

End Class
