Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabRemote = New System.Windows.Forms.TabPage()
        Me.Tab0_Breadbaud = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Tab0_Bfixbaud = New System.Windows.Forms.Button()
        Me.Tab0_Bsetbaud = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Tab0_Cfdbaud = New System.Windows.Forms.ComboBox()
        Me.Tab0_Cbsbaud = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.B_reset = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.T_write = New System.Windows.Forms.TextBox()
        Me.T_read = New System.Windows.Forms.TextBox()
        Me.B_write = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.N_Anz = New System.Windows.Forms.NumericUpDown()
        Me.N_Add = New System.Windows.Forms.NumericUpDown()
        Me.B_read = New System.Windows.Forms.Button()
        Me.B_SetPins = New System.Windows.Forms.Button()
        Me.Ch_Rbut = New System.Windows.Forms.CheckBox()
        Me.Ch_Rledr = New System.Windows.Forms.CheckBox()
        Me.Ch_Rsof = New System.Windows.Forms.CheckBox()
        Me.Ch_Rsel2 = New System.Windows.Forms.CheckBox()
        Me.Ch_Rsel4 = New System.Windows.Forms.CheckBox()
        Me.Ch_Rsel8 = New System.Windows.Forms.CheckBox()
        Me.Ch_Rledg = New System.Windows.Forms.CheckBox()
        Me.Ch_Rint = New System.Windows.Forms.CheckBox()
        Me.Ch_Rint0 = New System.Windows.Forms.CheckBox()
        Me.Ch_Rint1 = New System.Windows.Forms.CheckBox()
        Me.Ch_Rsel1 = New System.Windows.Forms.CheckBox()
        Me.Ch_Rselplus = New System.Windows.Forms.CheckBox()
        Me.B_LesPins = New System.Windows.Forms.Button()
        Me.TabSID = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Tab1_BClear = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Tab1_BMarkerSet = New System.Windows.Forms.Button()
        Me.Tab1_BAlarmReset = New System.Windows.Forms.Button()
        Me.Tab1_BTrace = New System.Windows.Forms.Button()
        Me.Tab1_BIDchange = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Tab1_NID = New System.Windows.Forms.NumericUpDown()
        Me.Tab1_LCANID = New System.Windows.Forms.Label()
        Me.TabBitSeq = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Tab2_BClear = New System.Windows.Forms.Button()
        Me.Tab2_TProt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Tab2_PB = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tab2_TWert = New System.Windows.Forms.TextBox()
        Me.Tab2_TBitSequenz = New System.Windows.Forms.TextBox()
        Me.Tab2_BMarkerSet = New System.Windows.Forms.Button()
        Me.Tab2_BAlarmReset = New System.Windows.Forms.Button()
        Me.Tab2_BTrace = New System.Windows.Forms.Button()
        Me.Tab2_BIDchange = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Tab2_NID = New System.Windows.Forms.NumericUpDown()
        Me.Tab2_LCANID = New System.Windows.Forms.Label()
        Me.TabRec = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Tab3_BClear = New System.Windows.Forms.Button()
        Me.Tab3_BStartStop = New System.Windows.Forms.Button()
        Me.Tab3_List = New System.Windows.Forms.DataGridView()
        Me.CNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FDF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BRS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RTR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DLC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabTmit = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Tab4_Ndlc = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Tab4_RCAN20 = New System.Windows.Forms.RadioButton()
        Me.Tab4_RCANFD = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Tab4_RRemFrm = New System.Windows.Forms.RadioButton()
        Me.Tab4_RDatFrm = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Tab4_RExtID = New System.Windows.Forms.RadioButton()
        Me.Tab4_RBaseID = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Tab4_BTmit = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Tab4_Nid = New System.Windows.Forms.NumericUpDown()
        Me.T_TX = New System.Windows.Forms.TextBox()
        Me.T_RX = New System.Windows.Forms.TextBox()
        Me.B_TXclear = New System.Windows.Forms.Button()
        Me.B_RXclear = New System.Windows.Forms.Button()
        Me.T_SimRcv = New System.Windows.Forms.TextBox()
        Me.L_SimRcv = New System.Windows.Forms.Label()
        Me.B_SimRcv = New System.Windows.Forms.Button()
        Me.Ch_TxProt = New System.Windows.Forms.CheckBox()
        Me.Ch_RxProt = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabControl.SuspendLayout()
        Me.TabRemote.SuspendLayout()
        CType(Me.N_Anz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Add, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSID.SuspendLayout()
        CType(Me.Tab1_NID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBitSeq.SuspendLayout()
        CType(Me.Tab2_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tab2_NID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRec.SuspendLayout()
        CType(Me.Tab3_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabTmit.SuspendLayout()
        CType(Me.Tab4_Ndlc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Tab4_Nid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabRemote)
        Me.TabControl.Controls.Add(Me.TabSID)
        Me.TabControl.Controls.Add(Me.TabBitSeq)
        Me.TabControl.Controls.Add(Me.TabRec)
        Me.TabControl.Controls.Add(Me.TabTmit)
        Me.TabControl.Location = New System.Drawing.Point(5, 4)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1385, 851)
        Me.TabControl.TabIndex = 0
        '
        'TabRemote
        '
        Me.TabRemote.Controls.Add(Me.Tab0_Breadbaud)
        Me.TabRemote.Controls.Add(Me.Label27)
        Me.TabRemote.Controls.Add(Me.Label24)
        Me.TabRemote.Controls.Add(Me.Tab0_Bfixbaud)
        Me.TabRemote.Controls.Add(Me.Tab0_Bsetbaud)
        Me.TabRemote.Controls.Add(Me.Label26)
        Me.TabRemote.Controls.Add(Me.Label25)
        Me.TabRemote.Controls.Add(Me.Tab0_Cfdbaud)
        Me.TabRemote.Controls.Add(Me.Tab0_Cbsbaud)
        Me.TabRemote.Controls.Add(Me.Label8)
        Me.TabRemote.Controls.Add(Me.B_reset)
        Me.TabRemote.Controls.Add(Me.Label3)
        Me.TabRemote.Controls.Add(Me.T_write)
        Me.TabRemote.Controls.Add(Me.T_read)
        Me.TabRemote.Controls.Add(Me.B_write)
        Me.TabRemote.Controls.Add(Me.Label2)
        Me.TabRemote.Controls.Add(Me.Label1)
        Me.TabRemote.Controls.Add(Me.N_Anz)
        Me.TabRemote.Controls.Add(Me.N_Add)
        Me.TabRemote.Controls.Add(Me.B_read)
        Me.TabRemote.Controls.Add(Me.B_SetPins)
        Me.TabRemote.Controls.Add(Me.Ch_Rbut)
        Me.TabRemote.Controls.Add(Me.Ch_Rledr)
        Me.TabRemote.Controls.Add(Me.Ch_Rsof)
        Me.TabRemote.Controls.Add(Me.Ch_Rsel2)
        Me.TabRemote.Controls.Add(Me.Ch_Rsel4)
        Me.TabRemote.Controls.Add(Me.Ch_Rsel8)
        Me.TabRemote.Controls.Add(Me.Ch_Rledg)
        Me.TabRemote.Controls.Add(Me.Ch_Rint)
        Me.TabRemote.Controls.Add(Me.Ch_Rint0)
        Me.TabRemote.Controls.Add(Me.Ch_Rint1)
        Me.TabRemote.Controls.Add(Me.Ch_Rsel1)
        Me.TabRemote.Controls.Add(Me.Ch_Rselplus)
        Me.TabRemote.Controls.Add(Me.B_LesPins)
        Me.TabRemote.Location = New System.Drawing.Point(4, 22)
        Me.TabRemote.Name = "TabRemote"
        Me.TabRemote.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRemote.Size = New System.Drawing.Size(1377, 825)
        Me.TabRemote.TabIndex = 0
        Me.TabRemote.Text = "Remote"
        Me.TabRemote.UseVisualStyleBackColor = True
        '
        'Tab0_Breadbaud
        '
        Me.Tab0_Breadbaud.Location = New System.Drawing.Point(17, 287)
        Me.Tab0_Breadbaud.Name = "Tab0_Breadbaud"
        Me.Tab0_Breadbaud.Size = New System.Drawing.Size(146, 36)
        Me.Tab0_Breadbaud.TabIndex = 72
        Me.Tab0_Breadbaud.Text = "Baudraten auslesen"
        Me.Tab0_Breadbaud.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(178, 255)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.TabIndex = 71
        Me.Label27.Text = "kbps"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(178, 222)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 13)
        Me.Label24.TabIndex = 70
        Me.Label24.Text = "kbps"
        '
        'Tab0_Bfixbaud
        '
        Me.Tab0_Bfixbaud.Location = New System.Drawing.Point(17, 371)
        Me.Tab0_Bfixbaud.Name = "Tab0_Bfixbaud"
        Me.Tab0_Bfixbaud.Size = New System.Drawing.Size(146, 36)
        Me.Tab0_Bfixbaud.TabIndex = 69
        Me.Tab0_Bfixbaud.Text = "Baudraten fixieren"
        Me.Tab0_Bfixbaud.UseVisualStyleBackColor = True
        '
        'Tab0_Bsetbaud
        '
        Me.Tab0_Bsetbaud.Location = New System.Drawing.Point(17, 329)
        Me.Tab0_Bsetbaud.Name = "Tab0_Bsetbaud"
        Me.Tab0_Bsetbaud.Size = New System.Drawing.Size(146, 36)
        Me.Tab0_Bsetbaud.TabIndex = 68
        Me.Tab0_Bsetbaud.Text = "Baudraten einstellen"
        Me.Tab0_Bsetbaud.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(14, 222)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 13)
        Me.Label26.TabIndex = 67
        Me.Label26.Text = "Base-Baudrate:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(14, 255)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 13)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "FD-Baudrate:"
        '
        'Tab0_Cfdbaud
        '
        Me.Tab0_Cfdbaud.FormattingEnabled = True
        Me.Tab0_Cfdbaud.Location = New System.Drawing.Point(100, 252)
        Me.Tab0_Cfdbaud.Name = "Tab0_Cfdbaud"
        Me.Tab0_Cfdbaud.Size = New System.Drawing.Size(72, 21)
        Me.Tab0_Cfdbaud.TabIndex = 65
        '
        'Tab0_Cbsbaud
        '
        Me.Tab0_Cbsbaud.FormattingEnabled = True
        Me.Tab0_Cbsbaud.Location = New System.Drawing.Point(100, 219)
        Me.Tab0_Cbsbaud.Name = "Tab0_Cbsbaud"
        Me.Tab0_Cbsbaud.Size = New System.Drawing.Size(72, 21)
        Me.Tab0_Cbsbaud.TabIndex = 64
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(740, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(204, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Kompatibel mit Remote-Modus des Geräts"
        '
        'B_reset
        '
        Me.B_reset.Location = New System.Drawing.Point(17, 127)
        Me.B_reset.Name = "B_reset"
        Me.B_reset.Size = New System.Drawing.Size(146, 36)
        Me.B_reset.TabIndex = 23
        Me.B_reset.Text = "MCP reset"
        Me.B_reset.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(559, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Ein Wert (Hex) pro Zeile"
        '
        'T_write
        '
        Me.T_write.Location = New System.Drawing.Point(549, 183)
        Me.T_write.Multiline = True
        Me.T_write.Name = "T_write"
        Me.T_write.Size = New System.Drawing.Size(146, 618)
        Me.T_write.TabIndex = 21
        '
        'T_read
        '
        Me.T_read.Enabled = False
        Me.T_read.Location = New System.Drawing.Point(288, 183)
        Me.T_read.Multiline = True
        Me.T_read.Name = "T_read"
        Me.T_read.Size = New System.Drawing.Size(144, 618)
        Me.T_read.TabIndex = 20
        '
        'B_write
        '
        Me.B_write.Location = New System.Drawing.Point(549, 127)
        Me.B_write.Name = "B_write"
        Me.B_write.Size = New System.Drawing.Size(146, 36)
        Me.B_write.TabIndex = 19
        Me.B_write.Text = "MCP beschreiben"
        Me.B_write.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(326, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Anz Bytes"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(466, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Adresse"
        '
        'N_Anz
        '
        Me.N_Anz.Location = New System.Drawing.Point(325, 101)
        Me.N_Anz.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.N_Anz.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_Anz.Name = "N_Anz"
        Me.N_Anz.Size = New System.Drawing.Size(55, 20)
        Me.N_Anz.TabIndex = 16
        Me.N_Anz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N_Anz.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'N_Add
        '
        Me.N_Add.Hexadecimal = True
        Me.N_Add.Location = New System.Drawing.Point(456, 135)
        Me.N_Add.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.N_Add.Name = "N_Add"
        Me.N_Add.Size = New System.Drawing.Size(67, 20)
        Me.N_Add.TabIndex = 15
        Me.N_Add.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'B_read
        '
        Me.B_read.Location = New System.Drawing.Point(286, 127)
        Me.B_read.Name = "B_read"
        Me.B_read.Size = New System.Drawing.Size(146, 36)
        Me.B_read.TabIndex = 14
        Me.B_read.Text = "MCP auslesen"
        Me.B_read.UseVisualStyleBackColor = True
        '
        'B_SetPins
        '
        Me.B_SetPins.Location = New System.Drawing.Point(602, 18)
        Me.B_SetPins.Name = "B_SetPins"
        Me.B_SetPins.Size = New System.Drawing.Size(93, 40)
        Me.B_SetPins.TabIndex = 13
        Me.B_SetPins.Text = "Pins schreiben"
        Me.B_SetPins.UseVisualStyleBackColor = True
        '
        'Ch_Rbut
        '
        Me.Ch_Rbut.AutoSize = True
        Me.Ch_Rbut.Enabled = False
        Me.Ch_Rbut.Location = New System.Drawing.Point(279, 28)
        Me.Ch_Rbut.Name = "Ch_Rbut"
        Me.Ch_Rbut.Size = New System.Drawing.Size(53, 17)
        Me.Ch_Rbut.TabIndex = 12
        Me.Ch_Rbut.Text = "Taste"
        Me.Ch_Rbut.UseVisualStyleBackColor = True
        '
        'Ch_Rledr
        '
        Me.Ch_Rledr.AutoSize = True
        Me.Ch_Rledr.Location = New System.Drawing.Point(522, 18)
        Me.Ch_Rledr.Name = "Ch_Rledr"
        Me.Ch_Rledr.Size = New System.Drawing.Size(59, 17)
        Me.Ch_Rledr.TabIndex = 11
        Me.Ch_Rledr.Text = "LEDrot"
        Me.Ch_Rledr.UseVisualStyleBackColor = True
        '
        'Ch_Rsof
        '
        Me.Ch_Rsof.AutoSize = True
        Me.Ch_Rsof.Enabled = False
        Me.Ch_Rsof.Location = New System.Drawing.Point(121, 18)
        Me.Ch_Rsof.Name = "Ch_Rsof"
        Me.Ch_Rsof.Size = New System.Drawing.Size(73, 17)
        Me.Ch_Rsof.TabIndex = 10
        Me.Ch_Rsof.Text = "MCP-SOF"
        Me.Ch_Rsof.UseVisualStyleBackColor = True
        '
        'Ch_Rsel2
        '
        Me.Ch_Rsel2.AutoSize = True
        Me.Ch_Rsel2.Enabled = False
        Me.Ch_Rsel2.Location = New System.Drawing.Point(340, 41)
        Me.Ch_Rsel2.Name = "Ch_Rsel2"
        Me.Ch_Rsel2.Size = New System.Drawing.Size(47, 17)
        Me.Ch_Rsel2.TabIndex = 9
        Me.Ch_Rsel2.Text = "Sel2"
        Me.Ch_Rsel2.UseVisualStyleBackColor = True
        '
        'Ch_Rsel4
        '
        Me.Ch_Rsel4.AutoSize = True
        Me.Ch_Rsel4.Enabled = False
        Me.Ch_Rsel4.Location = New System.Drawing.Point(393, 18)
        Me.Ch_Rsel4.Name = "Ch_Rsel4"
        Me.Ch_Rsel4.Size = New System.Drawing.Size(47, 17)
        Me.Ch_Rsel4.TabIndex = 8
        Me.Ch_Rsel4.Text = "Sel4"
        Me.Ch_Rsel4.UseVisualStyleBackColor = True
        '
        'Ch_Rsel8
        '
        Me.Ch_Rsel8.AutoSize = True
        Me.Ch_Rsel8.Enabled = False
        Me.Ch_Rsel8.Location = New System.Drawing.Point(393, 41)
        Me.Ch_Rsel8.Name = "Ch_Rsel8"
        Me.Ch_Rsel8.Size = New System.Drawing.Size(47, 17)
        Me.Ch_Rsel8.TabIndex = 7
        Me.Ch_Rsel8.Text = "Sel8"
        Me.Ch_Rsel8.UseVisualStyleBackColor = True
        '
        'Ch_Rledg
        '
        Me.Ch_Rledg.AutoSize = True
        Me.Ch_Rledg.Location = New System.Drawing.Point(522, 41)
        Me.Ch_Rledg.Name = "Ch_Rledg"
        Me.Ch_Rledg.Size = New System.Drawing.Size(74, 17)
        Me.Ch_Rledg.TabIndex = 6
        Me.Ch_Rledg.Text = "LEDgruen"
        Me.Ch_Rledg.UseVisualStyleBackColor = True
        '
        'Ch_Rint
        '
        Me.Ch_Rint.AutoSize = True
        Me.Ch_Rint.Enabled = False
        Me.Ch_Rint.Location = New System.Drawing.Point(121, 41)
        Me.Ch_Rint.Name = "Ch_Rint"
        Me.Ch_Rint.Size = New System.Drawing.Size(70, 17)
        Me.Ch_Rint.TabIndex = 5
        Me.Ch_Rint.Text = "MCP-INT"
        Me.Ch_Rint.UseVisualStyleBackColor = True
        '
        'Ch_Rint0
        '
        Me.Ch_Rint0.AutoSize = True
        Me.Ch_Rint0.Enabled = False
        Me.Ch_Rint0.Location = New System.Drawing.Point(196, 18)
        Me.Ch_Rint0.Name = "Ch_Rint0"
        Me.Ch_Rint0.Size = New System.Drawing.Size(76, 17)
        Me.Ch_Rint0.TabIndex = 4
        Me.Ch_Rint0.Text = "MCP-INT0"
        Me.Ch_Rint0.UseVisualStyleBackColor = True
        '
        'Ch_Rint1
        '
        Me.Ch_Rint1.AutoSize = True
        Me.Ch_Rint1.Enabled = False
        Me.Ch_Rint1.Location = New System.Drawing.Point(196, 41)
        Me.Ch_Rint1.Name = "Ch_Rint1"
        Me.Ch_Rint1.Size = New System.Drawing.Size(76, 17)
        Me.Ch_Rint1.TabIndex = 3
        Me.Ch_Rint1.Text = "MCP-INT1"
        Me.Ch_Rint1.UseVisualStyleBackColor = True
        '
        'Ch_Rsel1
        '
        Me.Ch_Rsel1.AutoSize = True
        Me.Ch_Rsel1.Enabled = False
        Me.Ch_Rsel1.Location = New System.Drawing.Point(340, 18)
        Me.Ch_Rsel1.Name = "Ch_Rsel1"
        Me.Ch_Rsel1.Size = New System.Drawing.Size(47, 17)
        Me.Ch_Rsel1.TabIndex = 2
        Me.Ch_Rsel1.Text = "Sel1"
        Me.Ch_Rsel1.UseVisualStyleBackColor = True
        '
        'Ch_Rselplus
        '
        Me.Ch_Rselplus.AutoSize = True
        Me.Ch_Rselplus.Location = New System.Drawing.Point(446, 28)
        Me.Ch_Rselplus.Name = "Ch_Rselplus"
        Me.Ch_Rselplus.Size = New System.Drawing.Size(61, 17)
        Me.Ch_Rselplus.TabIndex = 1
        Me.Ch_Rselplus.Text = "SelPlus"
        Me.Ch_Rselplus.UseVisualStyleBackColor = True
        '
        'B_LesPins
        '
        Me.B_LesPins.Location = New System.Drawing.Point(17, 18)
        Me.B_LesPins.Name = "B_LesPins"
        Me.B_LesPins.Size = New System.Drawing.Size(84, 40)
        Me.B_LesPins.TabIndex = 0
        Me.B_LesPins.Text = "Pins auslesen"
        Me.B_LesPins.UseVisualStyleBackColor = True
        '
        'TabSID
        '
        Me.TabSID.Controls.Add(Me.Label11)
        Me.TabSID.Controls.Add(Me.Label10)
        Me.TabSID.Controls.Add(Me.Tab1_BClear)
        Me.TabSID.Controls.Add(Me.Label6)
        Me.TabSID.Controls.Add(Me.Tab1_BMarkerSet)
        Me.TabSID.Controls.Add(Me.Tab1_BAlarmReset)
        Me.TabSID.Controls.Add(Me.Tab1_BTrace)
        Me.TabSID.Controls.Add(Me.Tab1_BIDchange)
        Me.TabSID.Controls.Add(Me.Label16)
        Me.TabSID.Controls.Add(Me.Tab1_NID)
        Me.TabSID.Controls.Add(Me.Tab1_LCANID)
        Me.TabSID.Location = New System.Drawing.Point(4, 22)
        Me.TabSID.Name = "TabSID"
        Me.TabSID.Size = New System.Drawing.Size(1377, 825)
        Me.TabSID.TabIndex = 2
        Me.TabSID.Text = "Trace SID"
        Me.TabSID.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(846, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "2. Hier ""Start Trace"" wählen"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(846, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(207, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "1. An Gerät Modus 1 starten - LED wird rot"
        '
        'Tab1_BClear
        '
        Me.Tab1_BClear.Location = New System.Drawing.Point(545, 17)
        Me.Tab1_BClear.Name = "Tab1_BClear"
        Me.Tab1_BClear.Size = New System.Drawing.Size(88, 37)
        Me.Tab1_BClear.TabIndex = 35
        Me.Tab1_BClear.Text = "Clear"
        Me.Tab1_BClear.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(846, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(391, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Kompatibel mit Modus 1 des Geräts. Funktioniert nur in Verbindung mit dieser SW."
        '
        'Tab1_BMarkerSet
        '
        Me.Tab1_BMarkerSet.Location = New System.Drawing.Point(733, 17)
        Me.Tab1_BMarkerSet.Name = "Tab1_BMarkerSet"
        Me.Tab1_BMarkerSet.Size = New System.Drawing.Size(89, 37)
        Me.Tab1_BMarkerSet.TabIndex = 33
        Me.Tab1_BMarkerSet.Text = "Marker setzen"
        Me.Tab1_BMarkerSet.UseVisualStyleBackColor = True
        '
        'Tab1_BAlarmReset
        '
        Me.Tab1_BAlarmReset.Location = New System.Drawing.Point(639, 17)
        Me.Tab1_BAlarmReset.Name = "Tab1_BAlarmReset"
        Me.Tab1_BAlarmReset.Size = New System.Drawing.Size(88, 37)
        Me.Tab1_BAlarmReset.TabIndex = 32
        Me.Tab1_BAlarmReset.Text = "Alarm Reset"
        Me.Tab1_BAlarmReset.UseVisualStyleBackColor = True
        '
        'Tab1_BTrace
        '
        Me.Tab1_BTrace.Location = New System.Drawing.Point(13, 16)
        Me.Tab1_BTrace.Name = "Tab1_BTrace"
        Me.Tab1_BTrace.Size = New System.Drawing.Size(84, 37)
        Me.Tab1_BTrace.TabIndex = 31
        Me.Tab1_BTrace.Text = "Start Trace"
        Me.Tab1_BTrace.UseVisualStyleBackColor = True
        '
        'Tab1_BIDchange
        '
        Me.Tab1_BIDchange.Location = New System.Drawing.Point(429, 17)
        Me.Tab1_BIDchange.Name = "Tab1_BIDchange"
        Me.Tab1_BIDchange.Size = New System.Drawing.Size(100, 37)
        Me.Tab1_BIDchange.TabIndex = 21
        Me.Tab1_BIDchange.Text = "ID umstellen"
        Me.Tab1_BIDchange.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(257, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 25)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Neue ID:"
        '
        'Tab1_NID
        '
        Me.Tab1_NID.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab1_NID.Hexadecimal = True
        Me.Tab1_NID.Location = New System.Drawing.Point(352, 20)
        Me.Tab1_NID.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.Tab1_NID.Name = "Tab1_NID"
        Me.Tab1_NID.Size = New System.Drawing.Size(71, 30)
        Me.Tab1_NID.TabIndex = 19
        Me.Tab1_NID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tab1_LCANID
        '
        Me.Tab1_LCANID.AutoSize = True
        Me.Tab1_LCANID.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab1_LCANID.Location = New System.Drawing.Point(103, 22)
        Me.Tab1_LCANID.Name = "Tab1_LCANID"
        Me.Tab1_LCANID.Size = New System.Drawing.Size(125, 25)
        Me.Tab1_LCANID.TabIndex = 18
        Me.Tab1_LCANID.Text = "CAN-ID: 020"
        '
        'TabBitSeq
        '
        Me.TabBitSeq.Controls.Add(Me.Label12)
        Me.TabBitSeq.Controls.Add(Me.Label13)
        Me.TabBitSeq.Controls.Add(Me.Tab2_BClear)
        Me.TabBitSeq.Controls.Add(Me.Tab2_TProt)
        Me.TabBitSeq.Controls.Add(Me.Label7)
        Me.TabBitSeq.Controls.Add(Me.Tab2_PB)
        Me.TabBitSeq.Controls.Add(Me.Label5)
        Me.TabBitSeq.Controls.Add(Me.Tab2_TWert)
        Me.TabBitSeq.Controls.Add(Me.Tab2_TBitSequenz)
        Me.TabBitSeq.Controls.Add(Me.Tab2_BMarkerSet)
        Me.TabBitSeq.Controls.Add(Me.Tab2_BAlarmReset)
        Me.TabBitSeq.Controls.Add(Me.Tab2_BTrace)
        Me.TabBitSeq.Controls.Add(Me.Tab2_BIDchange)
        Me.TabBitSeq.Controls.Add(Me.Label4)
        Me.TabBitSeq.Controls.Add(Me.Tab2_NID)
        Me.TabBitSeq.Controls.Add(Me.Tab2_LCANID)
        Me.TabBitSeq.Location = New System.Drawing.Point(4, 22)
        Me.TabBitSeq.Name = "TabBitSeq"
        Me.TabBitSeq.Size = New System.Drawing.Size(1377, 825)
        Me.TabBitSeq.TabIndex = 4
        Me.TabBitSeq.Text = "Trace BitSequenz"
        Me.TabBitSeq.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(846, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 13)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "2. Hier ""Start Trace"" wählen"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(846, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(207, 13)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "1. An Gerät Modus 1 starten - LED wird rot"
        '
        'Tab2_BClear
        '
        Me.Tab2_BClear.Location = New System.Drawing.Point(545, 17)
        Me.Tab2_BClear.Name = "Tab2_BClear"
        Me.Tab2_BClear.Size = New System.Drawing.Size(88, 37)
        Me.Tab2_BClear.TabIndex = 45
        Me.Tab2_BClear.Text = "Clear"
        Me.Tab2_BClear.UseVisualStyleBackColor = True
        '
        'Tab2_TProt
        '
        Me.Tab2_TProt.Location = New System.Drawing.Point(1225, 267)
        Me.Tab2_TProt.Multiline = True
        Me.Tab2_TProt.Name = "Tab2_TProt"
        Me.Tab2_TProt.ReadOnly = True
        Me.Tab2_TProt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Tab2_TProt.Size = New System.Drawing.Size(124, 526)
        Me.Tab2_TProt.TabIndex = 44
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(846, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(391, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Kompatibel mit Modus 1 des Geräts. Funktioniert nur in Verbindung mit dieser SW."
        '
        'Tab2_PB
        '
        Me.Tab2_PB.Location = New System.Drawing.Point(24, 266)
        Me.Tab2_PB.Name = "Tab2_PB"
        Me.Tab2_PB.Size = New System.Drawing.Size(1195, 527)
        Me.Tab2_PB.TabIndex = 42
        Me.Tab2_PB.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(426, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(405, 13)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Auswerte-Bitfolge MSB_.._.._LSB: Für Jedes Bit gilt x:y  x=Bytenummer, y=Bitnummer" & _
    ""
        '
        'Tab2_TWert
        '
        Me.Tab2_TWert.Font = New System.Drawing.Font("Microsoft Sans Serif", 40.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab2_TWert.Location = New System.Drawing.Point(490, 173)
        Me.Tab2_TWert.Name = "Tab2_TWert"
        Me.Tab2_TWert.Size = New System.Drawing.Size(237, 68)
        Me.Tab2_TWert.TabIndex = 40
        Me.Tab2_TWert.Text = "0000"
        Me.Tab2_TWert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tab2_TBitSequenz
        '
        Me.Tab2_TBitSequenz.Location = New System.Drawing.Point(24, 130)
        Me.Tab2_TBitSequenz.Name = "Tab2_TBitSequenz"
        Me.Tab2_TBitSequenz.Size = New System.Drawing.Size(1325, 20)
        Me.Tab2_TBitSequenz.TabIndex = 39
        Me.Tab2_TBitSequenz.Text = "2:4_2:3_2:2_2:1_1:8_1:7_1:6_1:5"
        Me.Tab2_TBitSequenz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tab2_BMarkerSet
        '
        Me.Tab2_BMarkerSet.Location = New System.Drawing.Point(733, 17)
        Me.Tab2_BMarkerSet.Name = "Tab2_BMarkerSet"
        Me.Tab2_BMarkerSet.Size = New System.Drawing.Size(89, 37)
        Me.Tab2_BMarkerSet.TabIndex = 38
        Me.Tab2_BMarkerSet.Text = "Marker setzen"
        Me.Tab2_BMarkerSet.UseVisualStyleBackColor = True
        '
        'Tab2_BAlarmReset
        '
        Me.Tab2_BAlarmReset.Location = New System.Drawing.Point(639, 17)
        Me.Tab2_BAlarmReset.Name = "Tab2_BAlarmReset"
        Me.Tab2_BAlarmReset.Size = New System.Drawing.Size(88, 37)
        Me.Tab2_BAlarmReset.TabIndex = 37
        Me.Tab2_BAlarmReset.Text = "Alarm Reset"
        Me.Tab2_BAlarmReset.UseVisualStyleBackColor = True
        '
        'Tab2_BTrace
        '
        Me.Tab2_BTrace.Location = New System.Drawing.Point(13, 16)
        Me.Tab2_BTrace.Name = "Tab2_BTrace"
        Me.Tab2_BTrace.Size = New System.Drawing.Size(84, 37)
        Me.Tab2_BTrace.TabIndex = 36
        Me.Tab2_BTrace.Text = "Start Trace"
        Me.Tab2_BTrace.UseVisualStyleBackColor = True
        '
        'Tab2_BIDchange
        '
        Me.Tab2_BIDchange.Location = New System.Drawing.Point(429, 17)
        Me.Tab2_BIDchange.Name = "Tab2_BIDchange"
        Me.Tab2_BIDchange.Size = New System.Drawing.Size(100, 37)
        Me.Tab2_BIDchange.TabIndex = 35
        Me.Tab2_BIDchange.Text = "ID umstellen"
        Me.Tab2_BIDchange.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(257, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 25)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Neue ID:"
        '
        'Tab2_NID
        '
        Me.Tab2_NID.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab2_NID.Hexadecimal = True
        Me.Tab2_NID.Location = New System.Drawing.Point(352, 20)
        Me.Tab2_NID.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.Tab2_NID.Name = "Tab2_NID"
        Me.Tab2_NID.Size = New System.Drawing.Size(71, 30)
        Me.Tab2_NID.TabIndex = 33
        Me.Tab2_NID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tab2_LCANID
        '
        Me.Tab2_LCANID.AutoSize = True
        Me.Tab2_LCANID.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab2_LCANID.Location = New System.Drawing.Point(103, 22)
        Me.Tab2_LCANID.Name = "Tab2_LCANID"
        Me.Tab2_LCANID.Size = New System.Drawing.Size(125, 25)
        Me.Tab2_LCANID.TabIndex = 32
        Me.Tab2_LCANID.Text = "CAN-ID: 020"
        '
        'TabRec
        '
        Me.TabRec.Controls.Add(Me.Label18)
        Me.TabRec.Controls.Add(Me.Label17)
        Me.TabRec.Controls.Add(Me.Label14)
        Me.TabRec.Controls.Add(Me.Tab3_BClear)
        Me.TabRec.Controls.Add(Me.Tab3_BStartStop)
        Me.TabRec.Controls.Add(Me.Tab3_List)
        Me.TabRec.Controls.Add(Me.Label9)
        Me.TabRec.Location = New System.Drawing.Point(4, 22)
        Me.TabRec.Name = "TabRec"
        Me.TabRec.Size = New System.Drawing.Size(1377, 825)
        Me.TabRec.TabIndex = 3
        Me.TabRec.Text = "RecordAll"
        Me.TabRec.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(530, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(520, 13)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "2. An Gerät 2. Tastendruck stoppt Aufzeichnung - LED wird grün und Daten liegen in" & _
    " kcp-File auf dem Gerät."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(530, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(359, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "1. An Gerät Modus 2 starten - LED wird rot, Gerät startet die Aufzeichnung."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(530, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(540, 13)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Diese SW zählt in diesem Modus nur mit. Die vollständigen Daten liegen danach in e" & _
    "inem kcp-File auf dem Gerät."
        '
        'Tab3_BClear
        '
        Me.Tab3_BClear.Location = New System.Drawing.Point(321, 7)
        Me.Tab3_BClear.Name = "Tab3_BClear"
        Me.Tab3_BClear.Size = New System.Drawing.Size(167, 49)
        Me.Tab3_BClear.TabIndex = 39
        Me.Tab3_BClear.Text = "Clear Protokoll"
        Me.Tab3_BClear.UseVisualStyleBackColor = True
        '
        'Tab3_BStartStop
        '
        Me.Tab3_BStartStop.Location = New System.Drawing.Point(45, 7)
        Me.Tab3_BStartStop.Name = "Tab3_BStartStop"
        Me.Tab3_BStartStop.Size = New System.Drawing.Size(167, 49)
        Me.Tab3_BStartStop.TabIndex = 38
        Me.Tab3_BStartStop.Text = "Start Protokoll"
        Me.Tab3_BStartStop.UseVisualStyleBackColor = True
        '
        'Tab3_List
        '
        Me.Tab3_List.AllowUserToAddRows = False
        Me.Tab3_List.AllowUserToDeleteRows = False
        Me.Tab3_List.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tab3_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Tab3_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Tab3_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CNT, Me.SID, Me.FDF, Me.BRS, Me.RTR, Me.IDE, Me.DLC})
        Me.Tab3_List.Location = New System.Drawing.Point(45, 62)
        Me.Tab3_List.MultiSelect = False
        Me.Tab3_List.Name = "Tab3_List"
        Me.Tab3_List.ReadOnly = True
        Me.Tab3_List.RowHeadersVisible = False
        Me.Tab3_List.Size = New System.Drawing.Size(443, 745)
        Me.Tab3_List.TabIndex = 37
        '
        'CNT
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CNT.DefaultCellStyle = DataGridViewCellStyle2
        Me.CNT.HeaderText = "Count"
        Me.CNT.Name = "CNT"
        Me.CNT.ReadOnly = True
        '
        'SID
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SID.DefaultCellStyle = DataGridViewCellStyle3
        Me.SID.HeaderText = "SID (Hex)"
        Me.SID.Name = "SID"
        Me.SID.ReadOnly = True
        '
        'FDF
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FDF.DefaultCellStyle = DataGridViewCellStyle4
        Me.FDF.HeaderText = "FDF"
        Me.FDF.Name = "FDF"
        Me.FDF.ReadOnly = True
        Me.FDF.Width = 40
        '
        'BRS
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BRS.DefaultCellStyle = DataGridViewCellStyle5
        Me.BRS.HeaderText = "BRS"
        Me.BRS.Name = "BRS"
        Me.BRS.ReadOnly = True
        Me.BRS.Width = 40
        '
        'RTR
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.RTR.DefaultCellStyle = DataGridViewCellStyle6
        Me.RTR.HeaderText = "RTR"
        Me.RTR.Name = "RTR"
        Me.RTR.ReadOnly = True
        Me.RTR.Width = 40
        '
        'IDE
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IDE.DefaultCellStyle = DataGridViewCellStyle7
        Me.IDE.HeaderText = "IDE"
        Me.IDE.Name = "IDE"
        Me.IDE.ReadOnly = True
        Me.IDE.Width = 40
        '
        'DLC
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DLC.DefaultCellStyle = DataGridViewCellStyle8
        Me.DLC.HeaderText = "DLC"
        Me.DLC.Name = "DLC"
        Me.DLC.ReadOnly = True
        Me.DLC.Width = 50
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(530, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(381, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Kompatibel mit Modus 2 des Geräts. Modus 2 funktioniert auch ohne diese SW."
        '
        'TabTmit
        '
        Me.TabTmit.Controls.Add(Me.Label21)
        Me.TabTmit.Controls.Add(Me.Label23)
        Me.TabTmit.Controls.Add(Me.Tab4_Ndlc)
        Me.TabTmit.Controls.Add(Me.GroupBox3)
        Me.TabTmit.Controls.Add(Me.GroupBox2)
        Me.TabTmit.Controls.Add(Me.GroupBox1)
        Me.TabTmit.Controls.Add(Me.Label20)
        Me.TabTmit.Controls.Add(Me.Label22)
        Me.TabTmit.Controls.Add(Me.Tab4_BTmit)
        Me.TabTmit.Controls.Add(Me.Label15)
        Me.TabTmit.Controls.Add(Me.Tab4_Nid)
        Me.TabTmit.Location = New System.Drawing.Point(4, 22)
        Me.TabTmit.Name = "TabTmit"
        Me.TabTmit.Size = New System.Drawing.Size(1377, 825)
        Me.TabTmit.TabIndex = 5
        Me.TabTmit.Text = "Send Message"
        Me.TabTmit.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 364)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 25)
        Me.Label23.TabIndex = 57
        Me.Label23.Text = "DLC:"
        '
        'Tab4_Ndlc
        '
        Me.Tab4_Ndlc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab4_Ndlc.Location = New System.Drawing.Point(66, 362)
        Me.Tab4_Ndlc.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.Tab4_Ndlc.Name = "Tab4_Ndlc"
        Me.Tab4_Ndlc.Size = New System.Drawing.Size(65, 30)
        Me.Tab4_Ndlc.TabIndex = 56
        Me.Tab4_Ndlc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Tab4_RCAN20)
        Me.GroupBox3.Controls.Add(Me.Tab4_RCANFD)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 71)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(107, 69)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "CAN Standard"
        '
        'Tab4_RCAN20
        '
        Me.Tab4_RCAN20.AutoSize = True
        Me.Tab4_RCAN20.Checked = True
        Me.Tab4_RCAN20.Location = New System.Drawing.Point(6, 19)
        Me.Tab4_RCAN20.Name = "Tab4_RCAN20"
        Me.Tab4_RCAN20.Size = New System.Drawing.Size(65, 17)
        Me.Tab4_RCAN20.TabIndex = 2
        Me.Tab4_RCAN20.TabStop = True
        Me.Tab4_RCAN20.Text = "CAN 2.0"
        Me.Tab4_RCAN20.UseVisualStyleBackColor = True
        '
        'Tab4_RCANFD
        '
        Me.Tab4_RCANFD.AutoSize = True
        Me.Tab4_RCANFD.Location = New System.Drawing.Point(6, 42)
        Me.Tab4_RCANFD.Name = "Tab4_RCANFD"
        Me.Tab4_RCANFD.Size = New System.Drawing.Size(64, 17)
        Me.Tab4_RCANFD.TabIndex = 1
        Me.Tab4_RCANFD.Text = "CAN-FD"
        Me.Tab4_RCANFD.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Tab4_RRemFrm)
        Me.GroupBox2.Controls.Add(Me.Tab4_RDatFrm)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 276)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(107, 69)
        Me.GroupBox2.TabIndex = 54
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Frame Type"
        '
        'Tab4_RRemFrm
        '
        Me.Tab4_RRemFrm.AutoSize = True
        Me.Tab4_RRemFrm.Location = New System.Drawing.Point(6, 42)
        Me.Tab4_RRemFrm.Name = "Tab4_RRemFrm"
        Me.Tab4_RRemFrm.Size = New System.Drawing.Size(94, 17)
        Me.Tab4_RRemFrm.TabIndex = 2
        Me.Tab4_RRemFrm.Text = "Remote Frame"
        Me.Tab4_RRemFrm.UseVisualStyleBackColor = True
        '
        'Tab4_RDatFrm
        '
        Me.Tab4_RDatFrm.AutoSize = True
        Me.Tab4_RDatFrm.Checked = True
        Me.Tab4_RDatFrm.Location = New System.Drawing.Point(6, 19)
        Me.Tab4_RDatFrm.Name = "Tab4_RDatFrm"
        Me.Tab4_RDatFrm.Size = New System.Drawing.Size(80, 17)
        Me.Tab4_RDatFrm.TabIndex = 1
        Me.Tab4_RDatFrm.TabStop = True
        Me.Tab4_RDatFrm.Text = "Data Frame"
        Me.Tab4_RDatFrm.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Tab4_RExtID)
        Me.GroupBox1.Controls.Add(Me.Tab4_RBaseID)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(8, 149)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(107, 69)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ID-Type"
        '
        'Tab4_RExtID
        '
        Me.Tab4_RExtID.AutoSize = True
        Me.Tab4_RExtID.Location = New System.Drawing.Point(6, 42)
        Me.Tab4_RExtID.Name = "Tab4_RExtID"
        Me.Tab4_RExtID.Size = New System.Drawing.Size(84, 17)
        Me.Tab4_RExtID.TabIndex = 1
        Me.Tab4_RExtID.Text = "Extended-ID"
        Me.Tab4_RExtID.UseVisualStyleBackColor = True
        '
        'Tab4_RBaseID
        '
        Me.Tab4_RBaseID.AutoSize = True
        Me.Tab4_RBaseID.Checked = True
        Me.Tab4_RBaseID.Location = New System.Drawing.Point(6, 19)
        Me.Tab4_RBaseID.Name = "Tab4_RBaseID"
        Me.Tab4_RBaseID.Size = New System.Drawing.Size(63, 17)
        Me.Tab4_RBaseID.TabIndex = 0
        Me.Tab4_RBaseID.TabStop = True
        Me.Tab4_RBaseID.Text = "Base-ID"
        Me.Tab4_RBaseID.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(811, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(210, 13)
        Me.Label20.TabIndex = 51
        Me.Label20.Text = "1. An Gerät Modus 3 starten - LED wird rot."
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(811, 7)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(391, 13)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Kompatibel mit Modus 3 des Geräts. Funktioniert nur in Verbindung mit dieser SW."
        '
        'Tab4_BTmit
        '
        Me.Tab4_BTmit.Location = New System.Drawing.Point(30, 13)
        Me.Tab4_BTmit.Name = "Tab4_BTmit"
        Me.Tab4_BTmit.Size = New System.Drawing.Size(101, 37)
        Me.Tab4_BTmit.TabIndex = 37
        Me.Tab4_BTmit.Text = "Send Message"
        Me.Tab4_BTmit.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 232)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 25)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "SID:"
        '
        'Tab4_Nid
        '
        Me.Tab4_Nid.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab4_Nid.Hexadecimal = True
        Me.Tab4_Nid.Location = New System.Drawing.Point(60, 230)
        Me.Tab4_Nid.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.Tab4_Nid.Name = "Tab4_Nid"
        Me.Tab4_Nid.Size = New System.Drawing.Size(71, 30)
        Me.Tab4_Nid.TabIndex = 21
        Me.Tab4_Nid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_TX
        '
        Me.T_TX.Location = New System.Drawing.Point(1405, 97)
        Me.T_TX.Multiline = True
        Me.T_TX.Name = "T_TX"
        Me.T_TX.ReadOnly = True
        Me.T_TX.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_TX.Size = New System.Drawing.Size(148, 709)
        Me.T_TX.TabIndex = 21
        '
        'T_RX
        '
        Me.T_RX.Location = New System.Drawing.Point(1570, 99)
        Me.T_RX.Multiline = True
        Me.T_RX.Name = "T_RX"
        Me.T_RX.ReadOnly = True
        Me.T_RX.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_RX.Size = New System.Drawing.Size(148, 707)
        Me.T_RX.TabIndex = 22
        '
        'B_TXclear
        '
        Me.B_TXclear.Location = New System.Drawing.Point(1432, 812)
        Me.B_TXclear.Name = "B_TXclear"
        Me.B_TXclear.Size = New System.Drawing.Size(98, 36)
        Me.B_TXclear.TabIndex = 25
        Me.B_TXclear.Text = "Clear"
        Me.B_TXclear.UseVisualStyleBackColor = True
        '
        'B_RXclear
        '
        Me.B_RXclear.Location = New System.Drawing.Point(1595, 812)
        Me.B_RXclear.Name = "B_RXclear"
        Me.B_RXclear.Size = New System.Drawing.Size(98, 36)
        Me.B_RXclear.TabIndex = 26
        Me.B_RXclear.Text = "Clear"
        Me.B_RXclear.UseVisualStyleBackColor = True
        '
        'T_SimRcv
        '
        Me.T_SimRcv.Location = New System.Drawing.Point(1405, 39)
        Me.T_SimRcv.Name = "T_SimRcv"
        Me.T_SimRcv.Size = New System.Drawing.Size(208, 20)
        Me.T_SimRcv.TabIndex = 27
        '
        'L_SimRcv
        '
        Me.L_SimRcv.AutoSize = True
        Me.L_SimRcv.Location = New System.Drawing.Point(1440, 17)
        Me.L_SimRcv.Name = "L_SimRcv"
        Me.L_SimRcv.Size = New System.Drawing.Size(220, 13)
        Me.L_SimRcv.TabIndex = 28
        Me.L_SimRcv.Text = "Sim-Receive (Hex-Bytes mit Komma getrennt)"
        '
        'B_SimRcv
        '
        Me.B_SimRcv.Location = New System.Drawing.Point(1619, 33)
        Me.B_SimRcv.Name = "B_SimRcv"
        Me.B_SimRcv.Size = New System.Drawing.Size(99, 30)
        Me.B_SimRcv.TabIndex = 29
        Me.B_SimRcv.Text = "Bytes empfangen"
        Me.B_SimRcv.UseVisualStyleBackColor = True
        '
        'Ch_TxProt
        '
        Me.Ch_TxProt.AutoSize = True
        Me.Ch_TxProt.Location = New System.Drawing.Point(1432, 75)
        Me.Ch_TxProt.Name = "Ch_TxProt"
        Me.Ch_TxProt.Size = New System.Drawing.Size(84, 17)
        Me.Ch_TxProt.TabIndex = 30
        Me.Ch_TxProt.Text = "TX-Protokoll"
        Me.Ch_TxProt.UseVisualStyleBackColor = True
        '
        'Ch_RxProt
        '
        Me.Ch_RxProt.AutoSize = True
        Me.Ch_RxProt.Location = New System.Drawing.Point(1595, 75)
        Me.Ch_RxProt.Name = "Ch_RxProt"
        Me.Ch_RxProt.Size = New System.Drawing.Size(85, 17)
        Me.Ch_RxProt.TabIndex = 31
        Me.Ch_RxProt.Text = "RX-Protokoll"
        Me.Ch_RxProt.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(811, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(318, 13)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "2. Hier Message zusammenstellen, dann ""Send Message"" wählen"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1730, 867)
        Me.Controls.Add(Me.Ch_RxProt)
        Me.Controls.Add(Me.Ch_TxProt)
        Me.Controls.Add(Me.B_SimRcv)
        Me.Controls.Add(Me.L_SimRcv)
        Me.Controls.Add(Me.T_SimRcv)
        Me.Controls.Add(Me.B_RXclear)
        Me.Controls.Add(Me.B_TXclear)
        Me.Controls.Add(Me.T_RX)
        Me.Controls.Add(Me.T_TX)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.Text = "CAN-FD Sniffer"
        Me.TabControl.ResumeLayout(False)
        Me.TabRemote.ResumeLayout(False)
        Me.TabRemote.PerformLayout()
        CType(Me.N_Anz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Add, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSID.ResumeLayout(False)
        Me.TabSID.PerformLayout()
        CType(Me.Tab1_NID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabBitSeq.ResumeLayout(False)
        Me.TabBitSeq.PerformLayout()
        CType(Me.Tab2_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tab2_NID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRec.ResumeLayout(False)
        Me.TabRec.PerformLayout()
        CType(Me.Tab3_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabTmit.ResumeLayout(False)
        Me.TabTmit.PerformLayout()
        CType(Me.Tab4_Ndlc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Tab4_Nid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
