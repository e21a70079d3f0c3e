Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.UpdateT = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1 = New System.Windows.Forms.Panel
        Me._Picture2_1 = New System.Windows.Forms.PictureBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.InitPCB = New System.Windows.Forms.Button
        Me.USBOK = New System.Windows.Forms.PictureBox
        Me._Picture6_4 = New System.Windows.Forms.PictureBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.chkUseControlTransfersOnly = New System.Windows.Forms.CheckBox
        Me.USBSupply = New System.Windows.Forms.CheckBox
        Me.PWRLED = New System.Windows.Forms.PictureBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.PLEDOFF = New System.Windows.Forms.PictureBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.MODABSLED = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.SDLED = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.TX_FAULTLED = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.TXEnLED = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TXDisLED = New System.Windows.Forms.PictureBox
        Me._Picture6_1 = New System.Windows.Forms.PictureBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.VRX = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.VTX = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.IRX = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.ITX = New System.Windows.Forms.TextBox
        Me.TXENABLE = New System.Windows.Forms.Button
        Me.RS0 = New System.Windows.Forms.Button
        Me.RS1 = New System.Windows.Forms.Button
        Me.uCReset = New System.Windows.Forms.Button
        Me.PROG = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.MemCom = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.ADDSpace = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.ByteAdd = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.ByteData = New System.Windows.Forms.TextBox
        Me.cmdRDByte = New System.Windows.Forms.Button
        Me.cmdWRByte = New System.Windows.Forms.Button
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Add2Byte = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Data2ByteH = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Data2ByteL = New System.Windows.Forms.TextBox
        Me.cmdRdByte2 = New System.Windows.Forms.Button
        Me.cmdWrByte2 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.MemCom2 = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.ByteAdd2 = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.ByteData2 = New System.Windows.Forms.TextBox
        Me.cmdRD2Byte = New System.Windows.Forms.Button
        Me.cmdWR2Byte = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Add2Byte2 = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Data2ByteH2 = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.Data2ByteL2 = New System.Windows.Forms.TextBox
        Me.cmdRd2Byte2 = New System.Windows.Forms.Button
        Me.cmdWR2Byte2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Registers = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Mode = New System.Windows.Forms.ComboBox
        Me.SPI_Boot = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.WBDL7 = New System.Windows.Forms.Label
        Me.WV7 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.WBDL6 = New System.Windows.Forms.Label
        Me.WV6 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.WBDL5 = New System.Windows.Forms.Label
        Me.WV5 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.WBDL4 = New System.Windows.Forms.Label
        Me.WV4 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.WBDL3 = New System.Windows.Forms.Label
        Me.WV3 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.WBDL2 = New System.Windows.Forms.Label
        Me.WV2 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.WBDL1 = New System.Windows.Forms.Label
        Me.WV1 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.WBDL0 = New System.Windows.Forms.Label
        Me.WV0 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.HexVal = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.DecVal = New System.Windows.Forms.TextBox
        Me.BuffWrite = New System.Windows.Forms.Button
        Me.CLabel2 = New System.Windows.Forms.Label
        Me.Cbox2 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.RBDL7 = New System.Windows.Forms.Label
        Me.RV7 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.RBDL6 = New System.Windows.Forms.Label
        Me.RV6 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.RBDL5 = New System.Windows.Forms.Label
        Me.RV5 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.RBDL4 = New System.Windows.Forms.Label
        Me.RV4 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.RBDL3 = New System.Windows.Forms.Label
        Me.RV3 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.RBDL2 = New System.Windows.Forms.Label
        Me.RV2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.RBDL1 = New System.Windows.Forms.Label
        Me.RV1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.RBDL0 = New System.Windows.Forms.Label
        Me.RV0 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.RHexVal = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.RDecVal = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.RADDH = New System.Windows.Forms.TextBox
        Me.Clabel1 = New System.Windows.Forms.Label
        Me.Cbox1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.RADDD = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.StatusWin = New System.Windows.Forms.ComboBox
        Me.REEPROM = New System.Windows.Forms.Button
        Me.RUSRAM = New System.Windows.Forms.Button
        Me.RLSRAM = New System.Windows.Forms.Button
        Me.RRegisters = New System.Windows.Forms.Button
        Me.LUTChange = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Monitors = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.VCCTD = New System.Windows.Forms.TextBox
        Me.VCCTV = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.TempTD = New System.Windows.Forms.TextBox
        Me.TempTV = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.MDTD = New System.Windows.Forms.TextBox
        Me.MDTV = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.BIASTD = New System.Windows.Forms.TextBox
        Me.BIASTV = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.RSSITD = New System.Windows.Forms.TextBox
        Me.RSSITV = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.ModuleID = New System.Windows.Forms.GroupBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.FirmV = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.PDate = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.BoardV = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.BOMV = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.SerNum = New System.Windows.Forms.TextBox
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Monitors.SuspendLayout()
        Me.ModuleID.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me._Picture2_1)
        Me.Frame1.Controls.Add(Me.Label76)
        Me.Frame1.Controls.Add(Me.Label75)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(300, 56)
        Me.Frame1.BackColor = System.Drawing.Color.Navy
        '
        '_Picture2_1
        '
        Me._Picture2_1.Location = New System.Drawing.Point(8, 8)
        Me._Picture2_1.Name = "_Picture2_1"
        Me._Picture2_1.Size = New System.Drawing.Size(40, 40)
        Me._Picture2_1.BackColor = System.Drawing.Color.SteelBlue
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(56, 6)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(236, 22)
        Me.Label76.ForeColor = System.Drawing.Color.White
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label76.Text = "SFP+ Host Board"
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(56, 32)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(236, 16)
        Me.Label75.ForeColor = System.Drawing.Color.White
        Me.Label75.Text = "USB HID  VID 0B6Ah  PID 0F22h"
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.List1)
        Me.Frame6.Controls.Add(Me.InitPCB)
        Me.Frame6.Controls.Add(Me.USBOK)
        Me.Frame6.Controls.Add(Me._Picture6_4)
        Me.Frame6.Controls.Add(Me.Label43)
        Me.Frame6.Controls.Add(Me.chkUseControlTransfersOnly)
        Me.Frame6.Controls.Add(Me.USBSupply)
        Me.Frame6.Controls.Add(Me.PWRLED)
        Me.Frame6.Controls.Add(Me.Label26)
        Me.Frame6.Controls.Add(Me.PLEDOFF)
        Me.Frame6.Controls.Add(Me.Label29)
        Me.Frame6.Location = New System.Drawing.Point(8, 70)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(300, 230)
        Me.Frame6.Text = "USB Evaluation Board"
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(8, 18)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(284, 95)
        '
        'InitPCB
        '
        Me.InitPCB.Location = New System.Drawing.Point(8, 120)
        Me.InitPCB.Name = "InitPCB"
        Me.InitPCB.Size = New System.Drawing.Size(150, 28)
        Me.InitPCB.Text = "Initialize"
        '
        'USBOK
        '
        Me.USBOK.Location = New System.Drawing.Point(170, 126)
        Me.USBOK.Name = "USBOK"
        Me.USBOK.Size = New System.Drawing.Size(16, 16)
        Me.USBOK.BackColor = System.Drawing.Color.LimeGreen
        Me.USBOK.Visible = False
        '
        '_Picture6_4
        '
        Me._Picture6_4.Location = New System.Drawing.Point(190, 126)
        Me._Picture6_4.Name = "_Picture6_4"
        Me._Picture6_4.Size = New System.Drawing.Size(16, 16)
        Me._Picture6_4.BackColor = System.Drawing.Color.DimGray
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(212, 126)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(80, 16)
        Me.Label43.Text = "Board found"
        '
        'chkUseControlTransfersOnly
        '
        Me.chkUseControlTransfersOnly.Location = New System.Drawing.Point(8, 154)
        Me.chkUseControlTransfersOnly.Name = "chkUseControlTransfersOnly"
        Me.chkUseControlTransfersOnly.Size = New System.Drawing.Size(284, 20)
        Me.chkUseControlTransfersOnly.Text = "Use control transfers only"
        '
        'USBSupply
        '
        Me.USBSupply.Location = New System.Drawing.Point(8, 176)
        Me.USBSupply.Name = "USBSupply"
        Me.USBSupply.Size = New System.Drawing.Size(284, 20)
        Me.USBSupply.Text = "USB supply"
        '
        'PWRLED
        '
        Me.PWRLED.Location = New System.Drawing.Point(8, 204)
        Me.PWRLED.Name = "PWRLED"
        Me.PWRLED.Size = New System.Drawing.Size(16, 16)
        Me.PWRLED.BackColor = System.Drawing.Color.LimeGreen
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(28, 204)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(110, 16)
        Me.Label26.Text = "Power on"
        '
        'PLEDOFF
        '
        Me.PLEDOFF.Location = New System.Drawing.Point(150, 204)
        Me.PLEDOFF.Name = "PLEDOFF"
        Me.PLEDOFF.Size = New System.Drawing.Size(16, 16)
        Me.PLEDOFF.BackColor = System.Drawing.Color.DimGray
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(170, 204)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(110, 16)
        Me.Label29.Text = "Power off"
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Label6)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Controls.Add(Me.MODABSLED)
        Me.Frame5.Controls.Add(Me.PictureBox6)
        Me.Frame5.Controls.Add(Me.Label50)
        Me.Frame5.Controls.Add(Me.SDLED)
        Me.Frame5.Controls.Add(Me.PictureBox2)
        Me.Frame5.Controls.Add(Me.Label49)
        Me.Frame5.Controls.Add(Me.TX_FAULTLED)
        Me.Frame5.Controls.Add(Me.PictureBox4)
        Me.Frame5.Controls.Add(Me.Label51)
        Me.Frame5.Controls.Add(Me.TXEnLED)
        Me.Frame5.Controls.Add(Me.PictureBox5)
        Me.Frame5.Controls.Add(Me.Label28)
        Me.Frame5.Controls.Add(Me.TXDisLED)
        Me.Frame5.Controls.Add(Me._Picture6_1)
        Me.Frame5.Controls.Add(Me.Label33)
        Me.Frame5.Location = New System.Drawing.Point(8, 306)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(300, 152)
        Me.Frame5.Text = "Module Pins"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 16)
        Me.Label6.Text = "On"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(42, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 16)
        Me.Label4.Text = "Off"
        '
        'MODABSLED
        '
        Me.MODABSLED.Location = New System.Drawing.Point(12, 36)
        Me.MODABSLED.Name = "MODABSLED"
        Me.MODABSLED.Size = New System.Drawing.Size(16, 16)
        Me.MODABSLED.BackColor = System.Drawing.Color.Red
        Me.MODABSLED.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(46, 36)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.BackColor = System.Drawing.Color.DimGray
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(80, 36)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(200, 16)
        Me.Label50.Text = "MOD_ABS (no module)"
        '
        'SDLED
        '
        Me.SDLED.Location = New System.Drawing.Point(12, 58)
        Me.SDLED.Name = "SDLED"
        Me.SDLED.Size = New System.Drawing.Size(16, 16)
        Me.SDLED.BackColor = System.Drawing.Color.Red
        Me.SDLED.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(46, 58)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.BackColor = System.Drawing.Color.DimGray
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(80, 58)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(200, 16)
        Me.Label49.Text = "LOS"
        '
        'TX_FAULTLED
        '
        Me.TX_FAULTLED.Location = New System.Drawing.Point(12, 80)
        Me.TX_FAULTLED.Name = "TX_FAULTLED"
        Me.TX_FAULTLED.Size = New System.Drawing.Size(16, 16)
        Me.TX_FAULTLED.BackColor = System.Drawing.Color.Red
        Me.TX_FAULTLED.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(46, 80)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.BackColor = System.Drawing.Color.DimGray
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(80, 80)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(200, 16)
        Me.Label51.Text = "TX_FAULT"
        '
        'TXEnLED
        '
        Me.TXEnLED.Location = New System.Drawing.Point(12, 102)
        Me.TXEnLED.Name = "TXEnLED"
        Me.TXEnLED.Size = New System.Drawing.Size(16, 16)
        Me.TXEnLED.BackColor = System.Drawing.Color.LimeGreen
        Me.TXEnLED.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(46, 102)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.BackColor = System.Drawing.Color.DimGray
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(80, 102)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(200, 16)
        Me.Label28.Text = "TX enabled"
        '
        'TXDisLED
        '
        Me.TXDisLED.Location = New System.Drawing.Point(12, 124)
        Me.TXDisLED.Name = "TXDisLED"
        Me.TXDisLED.Size = New System.Drawing.Size(16, 16)
        Me.TXDisLED.BackColor = System.Drawing.Color.Red
        Me.TXDisLED.Visible = False
        '
        '_Picture6_1
        '
        Me._Picture6_1.Location = New System.Drawing.Point(46, 124)
        Me._Picture6_1.Name = "_Picture6_1"
        Me._Picture6_1.Size = New System.Drawing.Size(16, 16)
        Me._Picture6_1.BackColor = System.Drawing.Color.DimGray
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(80, 124)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(200, 16)
        Me.Label33.Text = "TX disabled"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label61)
        Me.GroupBox9.Controls.Add(Me.Label60)
        Me.GroupBox9.Controls.Add(Me.Label73)
        Me.GroupBox9.Controls.Add(Me.VRX)
        Me.GroupBox9.Controls.Add(Me.Label67)
        Me.GroupBox9.Controls.Add(Me.VTX)
        Me.GroupBox9.Controls.Add(Me.Label72)
        Me.GroupBox9.Controls.Add(Me.IRX)
        Me.GroupBox9.Controls.Add(Me.Label66)
        Me.GroupBox9.Controls.Add(Me.ITX)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 464)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(300, 96)
        Me.GroupBox9.Visible = False
        Me.GroupBox9.Text = "Supply Monitor"
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(10, 18)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(140, 16)
        Me.Label61.Text = "Receiver supply"
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(154, 18)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(140, 16)
        Me.Label60.Text = "Transmitter supply"
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(10, 42)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(66, 16)
        Me.Label73.Text = "VRX (V)"
        '
        'VRX
        '
        Me.VRX.Location = New System.Drawing.Point(80, 40)
        Me.VRX.Name = "VRX"
        Me.VRX.Size = New System.Drawing.Size(64, 20)
        Me.VRX.ReadOnly = True
        Me.VRX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(154, 42)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(66, 16)
        Me.Label67.Text = "VTX (V)"
        '
        'VTX
        '
        Me.VTX.Location = New System.Drawing.Point(224, 40)
        Me.VTX.Name = "VTX"
        Me.VTX.Size = New System.Drawing.Size(64, 20)
        Me.VTX.ReadOnly = True
        Me.VTX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(10, 68)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(66, 16)
        Me.Label72.Text = "IRX (mA)"
        '
        'IRX
        '
        Me.IRX.Location = New System.Drawing.Point(80, 66)
        Me.IRX.Name = "IRX"
        Me.IRX.Size = New System.Drawing.Size(64, 20)
        Me.IRX.ReadOnly = True
        Me.IRX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(154, 68)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(66, 16)
        Me.Label66.Text = "ITX (mA)"
        '
        'ITX
        '
        Me.ITX.Location = New System.Drawing.Point(224, 66)
        Me.ITX.Name = "ITX"
        Me.ITX.Size = New System.Drawing.Size(64, 20)
        Me.ITX.ReadOnly = True
        Me.ITX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXENABLE
        '
        Me.TXENABLE.Location = New System.Drawing.Point(8, 568)
        Me.TXENABLE.Name = "TXENABLE"
        Me.TXENABLE.Size = New System.Drawing.Size(145, 30)
        Me.TXENABLE.BackColor = System.Drawing.Color.LightCoral
        Me.TXENABLE.Enabled = False
        Me.TXENABLE.Text = "TX Disabled"
        '
        'RS0
        '
        Me.RS0.Location = New System.Drawing.Point(163, 568)
        Me.RS0.Name = "RS0"
        Me.RS0.Size = New System.Drawing.Size(145, 30)
        Me.RS0.BackColor = System.Drawing.Color.LightGreen
        Me.RS0.Enabled = False
        Me.RS0.Text = "RS0 - LOW"
        '
        'RS1
        '
        Me.RS1.Location = New System.Drawing.Point(8, 604)
        Me.RS1.Name = "RS1"
        Me.RS1.Size = New System.Drawing.Size(145, 30)
        Me.RS1.BackColor = System.Drawing.Color.LightGreen
        Me.RS1.Enabled = False
        Me.RS1.Text = "RS1 - LOW"
        '
        'uCReset
        '
        Me.uCReset.Location = New System.Drawing.Point(163, 604)
        Me.uCReset.Name = "uCReset"
        Me.uCReset.Size = New System.Drawing.Size(145, 30)
        Me.uCReset.BackColor = System.Drawing.Color.LightGray
        Me.uCReset.Enabled = False
        Me.uCReset.Visible = False
        Me.uCReset.Text = "Reset"
        '
        'PROG
        '
        Me.PROG.Location = New System.Drawing.Point(8, 640)
        Me.PROG.Name = "PROG"
        Me.PROG.Size = New System.Drawing.Size(145, 30)
        Me.PROG.BackColor = System.Drawing.Color.LightGreen
        Me.PROG.Enabled = False
        Me.PROG.Visible = False
        Me.PROG.Text = "Normal"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label1)
        Me.GroupBox10.Controls.Add(Me.MemCom)
        Me.GroupBox10.Controls.Add(Me.Label38)
        Me.GroupBox10.Controls.Add(Me.ADDSpace)
        Me.GroupBox10.Controls.Add(Me.Label39)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Location = New System.Drawing.Point(316, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(330, 250)
        Me.GroupBox10.Visible = False
        Me.GroupBox10.Text = "Module Memory"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.Text = "Memory table:"
        '
        'MemCom
        '
        Me.MemCom.Location = New System.Drawing.Point(100, 16)
        Me.MemCom.Name = "MemCom"
        Me.MemCom.Size = New System.Drawing.Size(220, 21)
        Me.MemCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MemCom.Items.AddRange(New Object() {"A0h - Read", "A2h - Write", "A6h - Lookup Table 1", "A4h - Lookup Table 2"})
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(10, 46)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(90, 16)
        Me.Label38.Text = "Address space:"
        '
        'ADDSpace
        '
        Me.ADDSpace.Location = New System.Drawing.Point(100, 44)
        Me.ADDSpace.Name = "ADDSpace"
        Me.ADDSpace.Size = New System.Drawing.Size(100, 20)
        Me.ADDSpace.ReadOnly = True
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(210, 46)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(110, 16)
        Me.Label39.Text = "(values in hex)"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Controls.Add(Me.ByteAdd)
        Me.GroupBox11.Controls.Add(Me.Label34)
        Me.GroupBox11.Controls.Add(Me.ByteData)
        Me.GroupBox11.Controls.Add(Me.cmdRDByte)
        Me.GroupBox11.Controls.Add(Me.cmdWRByte)
        Me.GroupBox11.Location = New System.Drawing.Point(10, 72)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(310, 78)
        Me.GroupBox11.Text = "One Byte"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(10, 22)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 16)
        Me.Label32.Text = "Address"
        '
        'ByteAdd
        '
        Me.ByteAdd.Location = New System.Drawing.Point(66, 20)
        Me.ByteAdd.Name = "ByteAdd"
        Me.ByteAdd.Size = New System.Drawing.Size(40, 20)
        Me.ByteAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(116, 22)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 16)
        Me.Label34.Text = "Data"
        '
        'ByteData
        '
        Me.ByteData.Location = New System.Drawing.Point(154, 20)
        Me.ByteData.Name = "ByteData"
        Me.ByteData.Size = New System.Drawing.Size(40, 20)
        Me.ByteData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdRDByte
        '
        Me.cmdRDByte.Location = New System.Drawing.Point(66, 46)
        Me.cmdRDByte.Name = "cmdRDByte"
        Me.cmdRDByte.Size = New System.Drawing.Size(80, 24)
        Me.cmdRDByte.Text = "Read"
        '
        'cmdWRByte
        '
        Me.cmdWRByte.Location = New System.Drawing.Point(156, 46)
        Me.cmdWRByte.Name = "cmdWRByte"
        Me.cmdWRByte.Size = New System.Drawing.Size(80, 24)
        Me.cmdWRByte.Text = "Write"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label35)
        Me.GroupBox12.Controls.Add(Me.Add2Byte)
        Me.GroupBox12.Controls.Add(Me.Label36)
        Me.GroupBox12.Controls.Add(Me.Data2ByteH)
        Me.GroupBox12.Controls.Add(Me.Label37)
        Me.GroupBox12.Controls.Add(Me.Data2ByteL)
        Me.GroupBox12.Controls.Add(Me.cmdRdByte2)
        Me.GroupBox12.Controls.Add(Me.cmdWrByte2)
        Me.GroupBox12.Location = New System.Drawing.Point(10, 156)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(310, 78)
        Me.GroupBox12.Text = "Two Bytes"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(10, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(56, 16)
        Me.Label35.Text = "Address"
        '
        'Add2Byte
        '
        Me.Add2Byte.Location = New System.Drawing.Point(66, 20)
        Me.Add2Byte.Name = "Add2Byte"
        Me.Add2Byte.Size = New System.Drawing.Size(40, 20)
        Me.Add2Byte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(116, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 16)
        Me.Label36.Text = "High"
        '
        'Data2ByteH
        '
        Me.Data2ByteH.Location = New System.Drawing.Point(154, 20)
        Me.Data2ByteH.Name = "Data2ByteH"
        Me.Data2ByteH.Size = New System.Drawing.Size(40, 20)
        Me.Data2ByteH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(210, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(38, 16)
        Me.Label37.Text = "Low"
        '
        'Data2ByteL
        '
        Me.Data2ByteL.Location = New System.Drawing.Point(248, 20)
        Me.Data2ByteL.Name = "Data2ByteL"
        Me.Data2ByteL.Size = New System.Drawing.Size(40, 20)
        Me.Data2ByteL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdRdByte2
        '
        Me.cmdRdByte2.Location = New System.Drawing.Point(66, 46)
        Me.cmdRdByte2.Name = "cmdRdByte2"
        Me.cmdRdByte2.Size = New System.Drawing.Size(80, 24)
        Me.cmdRdByte2.Text = "Read"
        '
        'cmdWrByte2
        '
        Me.cmdWrByte2.Location = New System.Drawing.Point(156, 46)
        Me.cmdWrByte2.Name = "cmdWrByte2"
        Me.cmdWrByte2.Size = New System.Drawing.Size(80, 24)
        Me.cmdWrByte2.Text = "Write"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.MemCom2)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Location = New System.Drawing.Point(316, 264)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 212)
        Me.GroupBox2.Visible = False
        Me.GroupBox2.Text = "Other I2C Devices"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 16)
        Me.Label10.Text = "I2C address:"
        '
        'MemCom2
        '
        Me.MemCom2.Location = New System.Drawing.Point(100, 16)
        Me.MemCom2.Name = "MemCom2"
        Me.MemCom2.Size = New System.Drawing.Size(100, 21)
        Me.MemCom2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.ByteAdd2)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.ByteData2)
        Me.GroupBox5.Controls.Add(Me.cmdRD2Byte)
        Me.GroupBox5.Controls.Add(Me.cmdWR2Byte)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 44)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(310, 78)
        Me.GroupBox5.Text = "One Byte"
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(10, 22)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(56, 16)
        Me.Label63.Text = "Address"
        '
        'ByteAdd2
        '
        Me.ByteAdd2.Location = New System.Drawing.Point(66, 20)
        Me.ByteAdd2.Name = "ByteAdd2"
        Me.ByteAdd2.Size = New System.Drawing.Size(40, 20)
        Me.ByteAdd2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(116, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(38, 16)
        Me.Label64.Text = "Data"
        '
        'ByteData2
        '
        Me.ByteData2.Location = New System.Drawing.Point(154, 20)
        Me.ByteData2.Name = "ByteData2"
        Me.ByteData2.Size = New System.Drawing.Size(40, 20)
        Me.ByteData2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdRD2Byte
        '
        Me.cmdRD2Byte.Location = New System.Drawing.Point(66, 46)
        Me.cmdRD2Byte.Name = "cmdRD2Byte"
        Me.cmdRD2Byte.Size = New System.Drawing.Size(80, 24)
        Me.cmdRD2Byte.Text = "Read"
        '
        'cmdWR2Byte
        '
        Me.cmdWR2Byte.Location = New System.Drawing.Point(156, 46)
        Me.cmdWR2Byte.Name = "cmdWR2Byte"
        Me.cmdWR2Byte.Size = New System.Drawing.Size(80, 24)
        Me.cmdWR2Byte.Text = "Write"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label70)
        Me.GroupBox7.Controls.Add(Me.Add2Byte2)
        Me.GroupBox7.Controls.Add(Me.Label71)
        Me.GroupBox7.Controls.Add(Me.Data2ByteH2)
        Me.GroupBox7.Controls.Add(Me.Label74)
        Me.GroupBox7.Controls.Add(Me.Data2ByteL2)
        Me.GroupBox7.Controls.Add(Me.cmdRd2Byte2)
        Me.GroupBox7.Controls.Add(Me.cmdWR2Byte2)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 126)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(310, 78)
        Me.GroupBox7.Text = "Two Bytes"
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(10, 22)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(56, 16)
        Me.Label70.Text = "Address"
        '
        'Add2Byte2
        '
        Me.Add2Byte2.Location = New System.Drawing.Point(66, 20)
        Me.Add2Byte2.Name = "Add2Byte2"
        Me.Add2Byte2.Size = New System.Drawing.Size(40, 20)
        Me.Add2Byte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(116, 22)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(38, 16)
        Me.Label71.Text = "High"
        '
        'Data2ByteH2
        '
        Me.Data2ByteH2.Location = New System.Drawing.Point(154, 20)
        Me.Data2ByteH2.Name = "Data2ByteH2"
        Me.Data2ByteH2.Size = New System.Drawing.Size(40, 20)
        Me.Data2ByteH2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(210, 22)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(38, 16)
        Me.Label74.Text = "Low"
        '
        'Data2ByteL2
        '
        Me.Data2ByteL2.Location = New System.Drawing.Point(248, 20)
        Me.Data2ByteL2.Name = "Data2ByteL2"
        Me.Data2ByteL2.Size = New System.Drawing.Size(40, 20)
        Me.Data2ByteL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdRd2Byte2
        '
        Me.cmdRd2Byte2.Location = New System.Drawing.Point(66, 46)
        Me.cmdRd2Byte2.Name = "cmdRd2Byte2"
        Me.cmdRd2Byte2.Size = New System.Drawing.Size(80, 24)
        Me.cmdRd2Byte2.Text = "Read"
        '
        'cmdWR2Byte2
        '
        Me.cmdWR2Byte2.Location = New System.Drawing.Point(156, 46)
        Me.cmdWR2Byte2.Name = "cmdWR2Byte2"
        Me.cmdWR2Byte2.Size = New System.Drawing.Size(80, 24)
        Me.cmdWR2Byte2.Text = "Write"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.Registers)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.Mode)
        Me.GroupBox3.Controls.Add(Me.SPI_Boot)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Location = New System.Drawing.Point(654, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(596, 310)
        Me.GroupBox3.Visible = False
        Me.GroupBox3.Text = "Registers"
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(10, 20)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(60, 16)
        Me.Label53.Text = "Register:"
        '
        'Registers
        '
        Me.Registers.Location = New System.Drawing.Point(70, 16)
        Me.Registers.Name = "Registers"
        Me.Registers.Size = New System.Drawing.Size(100, 21)
        Me.Registers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Registers.Items.AddRange(New Object() {"00h", "01h", "02h", "03h", "04h", "05h", "06h", "07h", "08h", "09h", "0Ah", "0Bh", "0Ch", "0Dh", "0Eh", "0Fh", "14h", "15h", "16h"})
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(190, 20)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(45, 16)
        Me.Label52.Text = "Mode:"
        '
        'Mode
        '
        Me.Mode.Location = New System.Drawing.Point(235, 16)
        Me.Mode.Name = "Mode"
        Me.Mode.Size = New System.Drawing.Size(120, 21)
        Me.Mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode.Items.AddRange(New Object() {"Mode 00h", "Mode 12h", "Mode 34h"})
        '
        'SPI_Boot
        '
        Me.SPI_Boot.Location = New System.Drawing.Point(440, 14)
        Me.SPI_Boot.Name = "SPI_Boot"
        Me.SPI_Boot.Size = New System.Drawing.Size(146, 25)
        Me.SPI_Boot.Text = "SPI Boot Copy"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.WBDL7)
        Me.GroupBox6.Controls.Add(Me.WV7)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.WBDL6)
        Me.GroupBox6.Controls.Add(Me.WV6)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.WBDL5)
        Me.GroupBox6.Controls.Add(Me.WV5)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.WBDL4)
        Me.GroupBox6.Controls.Add(Me.WV4)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.WBDL3)
        Me.GroupBox6.Controls.Add(Me.WV3)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.WBDL2)
        Me.GroupBox6.Controls.Add(Me.WV2)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.WBDL1)
        Me.GroupBox6.Controls.Add(Me.WV1)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.WBDL0)
        Me.GroupBox6.Controls.Add(Me.WV0)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.HexVal)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.DecVal)
        Me.GroupBox6.Controls.Add(Me.BuffWrite)
        Me.GroupBox6.Controls.Add(Me.CLabel2)
        Me.GroupBox6.Controls.Add(Me.Cbox2)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 44)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(284, 258)
        Me.GroupBox6.Text = "Write"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(268, 16)
        Me.Label12.Text = "Bit   Name                                     Value"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 16)
        Me.Label24.Text = "7"
        '
        'WBDL7
        '
        Me.WBDL7.Location = New System.Drawing.Point(34, 36)
        Me.WBDL7.Name = "WBDL7"
        Me.WBDL7.Size = New System.Drawing.Size(150, 16)
        '
        'WV7
        '
        Me.WV7.Location = New System.Drawing.Point(190, 34)
        Me.WV7.Name = "WV7"
        Me.WV7.Size = New System.Drawing.Size(30, 20)
        Me.WV7.ReadOnly = True
        Me.WV7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WV7.Text = "0"
        Me.WV7.BackColor = System.Drawing.Color.White
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 16)
        Me.Label25.Text = "6"
        '
        'WBDL6
        '
        Me.WBDL6.Location = New System.Drawing.Point(34, 56)
        Me.WBDL6.Name = "WBDL6"
        Me.WBDL6.Size = New System.Drawing.Size(150, 16)
        '
        'WV6
        '
        Me.WV6.Location = New System.Drawing.Point(190, 54)
        Me.WV6.Name = "WV6"
        Me.WV6.Size = New System.Drawing.Size(30, 20)
        Me.WV6.ReadOnly = True
        Me.WV6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WV6.Text = "0"
        Me.WV6.BackColor = System.Drawing.Color.White
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 76)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 16)
        Me.Label27.Text = "5"
        '
        'WBDL5
        '
        Me.WBDL5.Location = New System.Drawing.Point(34, 76)
        Me.WBDL5.Name = "WBDL5"
        Me.WBDL5.Size = New System.Drawing.Size(150, 16)
        '
        'WV5
        '
        Me.WV5.Location = New System.Drawing.Point(190, 74)
        Me.WV5.Name = "WV5"
        Me.WV5.Size = New System.Drawing.Size(30, 20)
        Me.WV5.ReadOnly = True
        Me.WV5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WV5.Text = "0"
        Me.WV5.BackColor = System.Drawing.Color.White
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 96)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 16)
        Me.Label30.Text = "4"
        '
        'WBDL4
        '
        Me.WBDL4.Location = New System.Drawing.Point(34, 96)
        Me.WBDL4.Name = "WBDL4"
        Me.WBDL4.Size = New System.Drawing.Size(150, 16)
        '
        'WV4
        '
        Me.WV4.Location = New System.Drawing.Point(190, 94)
        Me.WV4.Name = "WV4"
        Me.WV4.Size = New System.Drawing.Size(30, 20)
        Me.WV4.ReadOnly = True
        Me.WV4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WV4.Text = "0"
        Me.WV4.BackColor = System.Drawing.Color.White
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 116)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(24, 16)
        Me.Label31.Text = "3"
        '
        'WBDL3
        '
        Me.WBDL3.Location = New System.Drawing.Point(34, 116)
        Me.WBDL3.Name = "WBDL3"
        Me.WBDL3.Size = New System.Drawing.Size(150, 16)
        '
        'WV3
        '
        Me.WV3.Location = New System.Drawing.Point(190, 114)
        Me.WV3.Name = "WV3"
        Me.WV3.Size = New System.Drawing.Size(30, 20)
        Me.WV3.ReadOnly = True
        Me.WV3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WV3.Text = "0"
        Me.WV3.BackColor = System.Drawing.Color.White
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(8, 136)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(24, 16)
        Me.Label46.Text = "2"
        '
        'WBDL2
        '
        Me.WBDL2.Location = New System.Drawing.Point(34, 136)
        Me.WBDL2.Name = "WBDL2"
        Me.WBDL2.Size = New System.Drawing.Size(150, 16)
        '
        'WV2
        '
        Me.WV2.Location = New System.Drawing.Point(190, 134)
        Me.WV2.Name = "WV2"
        Me.WV2.Size = New System.Drawing.Size(30, 20)
        Me.WV2.ReadOnly = True
        Me.WV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WV2.Text = "0"
        Me.WV2.BackColor = System.Drawing.Color.White
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(8, 156)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(24, 16)
        Me.Label47.Text = "1"
        '
        'WBDL1
        '
        Me.WBDL1.Location = New System.Drawing.Point(34, 156)
        Me.WBDL1.Name = "WBDL1"
        Me.WBDL1.Size = New System.Drawing.Size(150, 16)
        '
        'WV1
        '
        Me.WV1.Location = New System.Drawing.Point(190, 154)
        Me.WV1.Name = "WV1"
        Me.WV1.Size = New System.Drawing.Size(30, 20)
        Me.WV1.ReadOnly = True
        Me.WV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WV1.Text = "0"
        Me.WV1.BackColor = System.Drawing.Color.White
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(8, 176)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(24, 16)
        Me.Label48.Text = "0"
        '
        'WBDL0
        '
        Me.WBDL0.Location = New System.Drawing.Point(34, 176)
        Me.WBDL0.Name = "WBDL0"
        Me.WBDL0.Size = New System.Drawing.Size(150, 16)
        '
        'WV0
        '
        Me.WV0.Location = New System.Drawing.Point(190, 174)
        Me.WV0.Name = "WV0"
        Me.WV0.Size = New System.Drawing.Size(30, 20)
        Me.WV0.ReadOnly = True
        Me.WV0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WV0.Text = "0"
        Me.WV0.BackColor = System.Drawing.Color.White
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 206)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 16)
        Me.Label15.Text = "Hex"
        '
        'HexVal
        '
        Me.HexVal.Location = New System.Drawing.Point(40, 204)
        Me.HexVal.Name = "HexVal"
        Me.HexVal.Size = New System.Drawing.Size(40, 20)
        Me.HexVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(90, 206)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 16)
        Me.Label11.Text = "Dec"
        '
        'DecVal
        '
        Me.DecVal.Location = New System.Drawing.Point(122, 204)
        Me.DecVal.Name = "DecVal"
        Me.DecVal.Size = New System.Drawing.Size(40, 20)
        Me.DecVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BuffWrite
        '
        Me.BuffWrite.Location = New System.Drawing.Point(190, 200)
        Me.BuffWrite.Name = "BuffWrite"
        Me.BuffWrite.Size = New System.Drawing.Size(84, 26)
        Me.BuffWrite.Text = "Write"
        '
        'CLabel2
        '
        Me.CLabel2.Location = New System.Drawing.Point(8, 234)
        Me.CLabel2.Name = "CLabel2"
        Me.CLabel2.Size = New System.Drawing.Size(110, 16)
        Me.CLabel2.Visible = False
        Me.CLabel2.Text = "Current (mA)"
        '
        'Cbox2
        '
        Me.Cbox2.Location = New System.Drawing.Point(122, 232)
        Me.Cbox2.Name = "Cbox2"
        Me.Cbox2.Size = New System.Drawing.Size(60, 20)
        Me.Cbox2.ReadOnly = True
        Me.Cbox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cbox2.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.RBDL7)
        Me.GroupBox4.Controls.Add(Me.RV7)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.RBDL6)
        Me.GroupBox4.Controls.Add(Me.RV6)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.RBDL5)
        Me.GroupBox4.Controls.Add(Me.RV5)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.RBDL4)
        Me.GroupBox4.Controls.Add(Me.RV4)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.RBDL3)
        Me.GroupBox4.Controls.Add(Me.RV3)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.RBDL2)
        Me.GroupBox4.Controls.Add(Me.RV2)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.RBDL1)
        Me.GroupBox4.Controls.Add(Me.RV1)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.RBDL0)
        Me.GroupBox4.Controls.Add(Me.RV0)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.RHexVal)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.RDecVal)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.RADDH)
        Me.GroupBox4.Controls.Add(Me.Clabel1)
        Me.GroupBox4.Controls.Add(Me.Cbox1)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.RADDD)
        Me.GroupBox4.Location = New System.Drawing.Point(302, 44)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(284, 258)
        Me.GroupBox4.Text = "Read"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(268, 16)
        Me.Label13.Text = "Bit   Name                                     Value"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 16)
        Me.Label23.Text = "7"
        '
        'RBDL7
        '
        Me.RBDL7.Location = New System.Drawing.Point(34, 36)
        Me.RBDL7.Name = "RBDL7"
        Me.RBDL7.Size = New System.Drawing.Size(150, 16)
        '
        'RV7
        '
        Me.RV7.Location = New System.Drawing.Point(190, 34)
        Me.RV7.Name = "RV7"
        Me.RV7.Size = New System.Drawing.Size(30, 20)
        Me.RV7.ReadOnly = True
        Me.RV7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RV7.Text = "0"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 16)
        Me.Label22.Text = "6"
        '
        'RBDL6
        '
        Me.RBDL6.Location = New System.Drawing.Point(34, 56)
        Me.RBDL6.Name = "RBDL6"
        Me.RBDL6.Size = New System.Drawing.Size(150, 16)
        '
        'RV6
        '
        Me.RV6.Location = New System.Drawing.Point(190, 54)
        Me.RV6.Name = "RV6"
        Me.RV6.Size = New System.Drawing.Size(30, 20)
        Me.RV6.ReadOnly = True
        Me.RV6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RV6.Text = "0"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(24, 16)
        Me.Label21.Text = "5"
        '
        'RBDL5
        '
        Me.RBDL5.Location = New System.Drawing.Point(34, 76)
        Me.RBDL5.Name = "RBDL5"
        Me.RBDL5.Size = New System.Drawing.Size(150, 16)
        '
        'RV5
        '
        Me.RV5.Location = New System.Drawing.Point(190, 74)
        Me.RV5.Name = "RV5"
        Me.RV5.Size = New System.Drawing.Size(30, 20)
        Me.RV5.ReadOnly = True
        Me.RV5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RV5.Text = "0"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 16)
        Me.Label20.Text = "4"
        '
        'RBDL4
        '
        Me.RBDL4.Location = New System.Drawing.Point(34, 96)
        Me.RBDL4.Name = "RBDL4"
        Me.RBDL4.Size = New System.Drawing.Size(150, 16)
        '
        'RV4
        '
        Me.RV4.Location = New System.Drawing.Point(190, 94)
        Me.RV4.Name = "RV4"
        Me.RV4.Size = New System.Drawing.Size(30, 20)
        Me.RV4.ReadOnly = True
        Me.RV4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RV4.Text = "0"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 116)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 16)
        Me.Label19.Text = "3"
        '
        'RBDL3
        '
        Me.RBDL3.Location = New System.Drawing.Point(34, 116)
        Me.RBDL3.Name = "RBDL3"
        Me.RBDL3.Size = New System.Drawing.Size(150, 16)
        '
        'RV3
        '
        Me.RV3.Location = New System.Drawing.Point(190, 114)
        Me.RV3.Name = "RV3"
        Me.RV3.Size = New System.Drawing.Size(30, 20)
        Me.RV3.ReadOnly = True
        Me.RV3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RV3.Text = "0"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 16)
        Me.Label18.Text = "2"
        '
        'RBDL2
        '
        Me.RBDL2.Location = New System.Drawing.Point(34, 136)
        Me.RBDL2.Name = "RBDL2"
        Me.RBDL2.Size = New System.Drawing.Size(150, 16)
        '
        'RV2
        '
        Me.RV2.Location = New System.Drawing.Point(190, 134)
        Me.RV2.Name = "RV2"
        Me.RV2.Size = New System.Drawing.Size(30, 20)
        Me.RV2.ReadOnly = True
        Me.RV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RV2.Text = "0"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 156)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 16)
        Me.Label17.Text = "1"
        '
        'RBDL1
        '
        Me.RBDL1.Location = New System.Drawing.Point(34, 156)
        Me.RBDL1.Name = "RBDL1"
        Me.RBDL1.Size = New System.Drawing.Size(150, 16)
        '
        'RV1
        '
        Me.RV1.Location = New System.Drawing.Point(190, 154)
        Me.RV1.Name = "RV1"
        Me.RV1.Size = New System.Drawing.Size(30, 20)
        Me.RV1.ReadOnly = True
        Me.RV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RV1.Text = "0"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 176)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 16)
        Me.Label16.Text = "0"
        '
        'RBDL0
        '
        Me.RBDL0.Location = New System.Drawing.Point(34, 176)
        Me.RBDL0.Name = "RBDL0"
        Me.RBDL0.Size = New System.Drawing.Size(150, 16)
        '
        'RV0
        '
        Me.RV0.Location = New System.Drawing.Point(190, 174)
        Me.RV0.Name = "RV0"
        Me.RV0.Size = New System.Drawing.Size(30, 20)
        Me.RV0.ReadOnly = True
        Me.RV0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RV0.Text = "0"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 206)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 16)
        Me.Label9.Text = "Hex"
        '
        'RHexVal
        '
        Me.RHexVal.Location = New System.Drawing.Point(40, 204)
        Me.RHexVal.Name = "RHexVal"
        Me.RHexVal.Size = New System.Drawing.Size(40, 20)
        Me.RHexVal.ReadOnly = True
        Me.RHexVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(90, 206)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 16)
        Me.Label3.Text = "Dec"
        '
        'RDecVal
        '
        Me.RDecVal.Location = New System.Drawing.Point(122, 204)
        Me.RDecVal.Name = "RDecVal"
        Me.RDecVal.Size = New System.Drawing.Size(40, 20)
        Me.RDecVal.ReadOnly = True
        Me.RDecVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(176, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.Text = "Addr (h)"
        '
        'RADDH
        '
        Me.RADDH.Location = New System.Drawing.Point(226, 204)
        Me.RADDH.Name = "RADDH"
        Me.RADDH.Size = New System.Drawing.Size(40, 20)
        Me.RADDH.ReadOnly = True
        Me.RADDH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Clabel1
        '
        Me.Clabel1.Location = New System.Drawing.Point(8, 234)
        Me.Clabel1.Name = "Clabel1"
        Me.Clabel1.Size = New System.Drawing.Size(110, 16)
        Me.Clabel1.Visible = False
        Me.Clabel1.Text = "Current (mA)"
        '
        'Cbox1
        '
        Me.Cbox1.Location = New System.Drawing.Point(122, 232)
        Me.Cbox1.Name = "Cbox1"
        Me.Cbox1.Size = New System.Drawing.Size(50, 20)
        Me.Cbox1.ReadOnly = True
        Me.Cbox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cbox1.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(176, 234)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.Text = "Addr (d)"
        '
        'RADDD
        '
        Me.RADDD.Location = New System.Drawing.Point(226, 232)
        Me.RADDD.Name = "RADDD"
        Me.RADDD.Size = New System.Drawing.Size(40, 20)
        Me.RADDD.ReadOnly = True
        Me.RADDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.StatusWin)
        Me.GroupBox1.Controls.Add(Me.REEPROM)
        Me.GroupBox1.Controls.Add(Me.RUSRAM)
        Me.GroupBox1.Controls.Add(Me.RLSRAM)
        Me.GroupBox1.Controls.Add(Me.RRegisters)
        Me.GroupBox1.Controls.Add(Me.LUTChange)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Controls.Add(Me.Monitors)
        Me.GroupBox1.Controls.Add(Me.ModuleID)
        Me.GroupBox1.Location = New System.Drawing.Point(316, 482)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(934, 370)
        Me.GroupBox1.Visible = False
        Me.GroupBox1.Text = "Status Window"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.Text = "Show:"
        '
        'StatusWin
        '
        Me.StatusWin.Location = New System.Drawing.Point(50, 18)
        Me.StatusWin.Name = "StatusWin"
        Me.StatusWin.Size = New System.Drawing.Size(150, 21)
        Me.StatusWin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusWin.Items.AddRange(New Object() {"Monitors", "Memory", "Module ID"})
        '
        'REEPROM
        '
        Me.REEPROM.Location = New System.Drawing.Point(10, 50)
        Me.REEPROM.Name = "REEPROM"
        Me.REEPROM.Size = New System.Drawing.Size(190, 26)
        Me.REEPROM.Text = "A0h EEPROM"
        '
        'RUSRAM
        '
        Me.RUSRAM.Location = New System.Drawing.Point(10, 82)
        Me.RUSRAM.Name = "RUSRAM"
        Me.RUSRAM.Size = New System.Drawing.Size(190, 26)
        Me.RUSRAM.Text = "A2h User SRAM"
        '
        'RLSRAM
        '
        Me.RLSRAM.Location = New System.Drawing.Point(10, 114)
        Me.RLSRAM.Name = "RLSRAM"
        Me.RLSRAM.Size = New System.Drawing.Size(190, 26)
        Me.RLSRAM.Text = "A6h Lookup SRAM"
        '
        'RRegisters
        '
        Me.RRegisters.Location = New System.Drawing.Point(10, 146)
        Me.RRegisters.Name = "RRegisters"
        Me.RRegisters.Size = New System.Drawing.Size(190, 26)
        Me.RRegisters.Text = "A4h Registers"
        '
        'LUTChange
        '
        Me.LUTChange.Location = New System.Drawing.Point(10, 190)
        Me.LUTChange.Name = "LUTChange"
        Me.LUTChange.Size = New System.Drawing.Size(190, 26)
        Me.LUTChange.Text = "Look-Up Table..."
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(210, 18)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(300, 342)
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 8.25!)
        '
        'Monitors
        '
        Me.Monitors.Controls.Add(Me.Label14)
        Me.Monitors.Controls.Add(Me.Label5)
        Me.Monitors.Controls.Add(Me.Label40)
        Me.Monitors.Controls.Add(Me.VCCTD)
        Me.Monitors.Controls.Add(Me.VCCTV)
        Me.Monitors.Controls.Add(Me.Label54)
        Me.Monitors.Controls.Add(Me.Label41)
        Me.Monitors.Controls.Add(Me.TempTD)
        Me.Monitors.Controls.Add(Me.TempTV)
        Me.Monitors.Controls.Add(Me.Label55)
        Me.Monitors.Controls.Add(Me.Label42)
        Me.Monitors.Controls.Add(Me.MDTD)
        Me.Monitors.Controls.Add(Me.MDTV)
        Me.Monitors.Controls.Add(Me.Label56)
        Me.Monitors.Controls.Add(Me.Label44)
        Me.Monitors.Controls.Add(Me.BIASTD)
        Me.Monitors.Controls.Add(Me.BIASTV)
        Me.Monitors.Controls.Add(Me.Label57)
        Me.Monitors.Controls.Add(Me.Label45)
        Me.Monitors.Controls.Add(Me.RSSITD)
        Me.Monitors.Controls.Add(Me.RSSITV)
        Me.Monitors.Controls.Add(Me.Label58)
        Me.Monitors.Location = New System.Drawing.Point(518, 18)
        Me.Monitors.Name = "Monitors"
        Me.Monitors.Size = New System.Drawing.Size(210, 180)
        Me.Monitors.Visible = False
        Me.Monitors.Text = "Monitors"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(66, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 16)
        Me.Label14.Text = "Raw"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(120, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 16)
        Me.Label5.Text = "Scaled"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(8, 40)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(56, 16)
        Me.Label40.Text = "VCC"
        '
        'VCCTD
        '
        Me.VCCTD.Location = New System.Drawing.Point(66, 38)
        Me.VCCTD.Name = "VCCTD"
        Me.VCCTD.Size = New System.Drawing.Size(50, 20)
        Me.VCCTD.ReadOnly = True
        Me.VCCTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VCCTV
        '
        Me.VCCTV.Location = New System.Drawing.Point(120, 38)
        Me.VCCTV.Name = "VCCTV"
        Me.VCCTV.Size = New System.Drawing.Size(50, 20)
        Me.VCCTV.ReadOnly = True
        Me.VCCTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(174, 40)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(30, 16)
        Me.Label54.Text = "mV"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(8, 68)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(56, 16)
        Me.Label41.Text = "Temp"
        '
        'TempTD
        '
        Me.TempTD.Location = New System.Drawing.Point(66, 66)
        Me.TempTD.Name = "TempTD"
        Me.TempTD.Size = New System.Drawing.Size(50, 20)
        Me.TempTD.ReadOnly = True
        Me.TempTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TempTV
        '
        Me.TempTV.Location = New System.Drawing.Point(120, 66)
        Me.TempTV.Name = "TempTV"
        Me.TempTV.Size = New System.Drawing.Size(50, 20)
        Me.TempTV.ReadOnly = True
        Me.TempTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(174, 68)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(30, 16)
        Me.Label55.Text = "mV"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(8, 96)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(56, 16)
        Me.Label42.Text = "MD"
        '
        'MDTD
        '
        Me.MDTD.Location = New System.Drawing.Point(66, 94)
        Me.MDTD.Name = "MDTD"
        Me.MDTD.Size = New System.Drawing.Size(50, 20)
        Me.MDTD.ReadOnly = True
        Me.MDTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MDTV
        '
        Me.MDTV.Location = New System.Drawing.Point(120, 94)
        Me.MDTV.Name = "MDTV"
        Me.MDTV.Size = New System.Drawing.Size(50, 20)
        Me.MDTV.ReadOnly = True
        Me.MDTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(174, 96)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(30, 16)
        Me.Label56.Text = "mV"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(8, 124)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(56, 16)
        Me.Label44.Text = "Bias"
        '
        'BIASTD
        '
        Me.BIASTD.Location = New System.Drawing.Point(66, 122)
        Me.BIASTD.Name = "BIASTD"
        Me.BIASTD.Size = New System.Drawing.Size(50, 20)
        Me.BIASTD.ReadOnly = True
        Me.BIASTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BIASTV
        '
        Me.BIASTV.Location = New System.Drawing.Point(120, 122)
        Me.BIASTV.Name = "BIASTV"
        Me.BIASTV.Size = New System.Drawing.Size(50, 20)
        Me.BIASTV.ReadOnly = True
        Me.BIASTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(174, 124)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(30, 16)
        Me.Label57.Text = "mA"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(8, 152)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(56, 16)
        Me.Label45.Text = "RSSI"
        '
        'RSSITD
        '
        Me.RSSITD.Location = New System.Drawing.Point(66, 150)
        Me.RSSITD.Name = "RSSITD"
        Me.RSSITD.Size = New System.Drawing.Size(50, 20)
        Me.RSSITD.ReadOnly = True
        Me.RSSITD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RSSITV
        '
        Me.RSSITV.Location = New System.Drawing.Point(120, 150)
        Me.RSSITV.Name = "RSSITV"
        Me.RSSITV.Size = New System.Drawing.Size(50, 20)
        Me.RSSITV.ReadOnly = True
        Me.RSSITV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(174, 152)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(30, 16)
        Me.Label58.Text = "mV"
        '
        'ModuleID
        '
        Me.ModuleID.Controls.Add(Me.Label69)
        Me.ModuleID.Controls.Add(Me.FirmV)
        Me.ModuleID.Controls.Add(Me.Label68)
        Me.ModuleID.Controls.Add(Me.PDate)
        Me.ModuleID.Controls.Add(Me.Label65)
        Me.ModuleID.Controls.Add(Me.BoardV)
        Me.ModuleID.Controls.Add(Me.Label59)
        Me.ModuleID.Controls.Add(Me.BOMV)
        Me.ModuleID.Controls.Add(Me.Label62)
        Me.ModuleID.Controls.Add(Me.SerNum)
        Me.ModuleID.Location = New System.Drawing.Point(736, 18)
        Me.ModuleID.Name = "ModuleID"
        Me.ModuleID.Size = New System.Drawing.Size(190, 170)
        Me.ModuleID.Visible = False
        Me.ModuleID.Text = "Module ID"
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(8, 24)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(76, 16)
        Me.Label69.Text = "Firmware"
        '
        'FirmV
        '
        Me.FirmV.Location = New System.Drawing.Point(88, 22)
        Me.FirmV.Name = "FirmV"
        Me.FirmV.Size = New System.Drawing.Size(90, 20)
        Me.FirmV.ReadOnly = True
        Me.FirmV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(8, 52)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(76, 16)
        Me.Label68.Text = "Prod. date"
        '
        'PDate
        '
        Me.PDate.Location = New System.Drawing.Point(88, 50)
        Me.PDate.Name = "PDate"
        Me.PDate.Size = New System.Drawing.Size(90, 20)
        Me.PDate.ReadOnly = True
        Me.PDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(8, 80)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(76, 16)
        Me.Label65.Text = "Board ver."
        '
        'BoardV
        '
        Me.BoardV.Location = New System.Drawing.Point(88, 78)
        Me.BoardV.Name = "BoardV"
        Me.BoardV.Size = New System.Drawing.Size(90, 20)
        Me.BoardV.ReadOnly = True
        Me.BoardV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(8, 108)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(76, 16)
        Me.Label59.Text = "BOM ver."
        '
        'BOMV
        '
        Me.BOMV.Location = New System.Drawing.Point(88, 106)
        Me.BOMV.Name = "BOMV"
        Me.BOMV.Size = New System.Drawing.Size(90, 20)
        Me.BOMV.ReadOnly = True
        Me.BOMV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(8, 136)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(76, 16)
        Me.Label62.Text = "Serial no."
        '
        'SerNum
        '
        Me.SerNum.Location = New System.Drawing.Point(88, 134)
        Me.SerNum.Name = "SerNum"
        Me.SerNum.Size = New System.Drawing.Size(90, 20)
        Me.SerNum.ReadOnly = True
        Me.SerNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UpdateT
        '
        Me.UpdateT.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1258, 860)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.TXENABLE)
        Me.Controls.Add(Me.RS0)
        Me.Controls.Add(Me.RS1)
        Me.Controls.Add(Me.uCReset)
        Me.Controls.Add(Me.PROG)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SFP+ Host Board"
        Me.Frame1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Monitors.ResumeLayout(False)
        Me.ModuleID.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents USBOK As System.Windows.Forms.PictureBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents InitPCB As System.Windows.Forms.Button
    Friend WithEvents _Picture6_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents UpdateT As System.Windows.Forms.Timer
    Friend WithEvents _Picture6_1 As System.Windows.Forms.PictureBox
    Friend WithEvents TXENABLE As System.Windows.Forms.Button
    Friend WithEvents PWRLED As System.Windows.Forms.PictureBox
    Friend WithEvents PLEDOFF As System.Windows.Forms.PictureBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents RRegisters As System.Windows.Forms.Button
    Friend WithEvents REEPROM As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents RLSRAM As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents uCReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents VRX As System.Windows.Forms.TextBox
    Friend WithEvents IRX As System.Windows.Forms.TextBox
    Friend WithEvents VTX As System.Windows.Forms.TextBox
    Friend WithEvents ITX As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents PROG As System.Windows.Forms.Button
    Friend WithEvents TXDisLED As System.Windows.Forms.PictureBox
    Friend WithEvents USBSupply As System.Windows.Forms.CheckBox
    Friend WithEvents RUSRAM As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MemCom As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents ByteData As System.Windows.Forms.TextBox
    Friend WithEvents ByteAdd As System.Windows.Forms.TextBox
    Friend WithEvents cmdRDByte As System.Windows.Forms.Button
    Friend WithEvents cmdWRByte As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Add2Byte As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Data2ByteH As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmdWrByte2 As System.Windows.Forms.Button
    Friend WithEvents cmdRdByte2 As System.Windows.Forms.Button
    Friend WithEvents Data2ByteL As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ADDSpace As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents SDLED As System.Windows.Forms.PictureBox
    Friend WithEvents TX_FAULTLED As System.Windows.Forms.PictureBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents TXEnLED As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents MODABSLED As System.Windows.Forms.PictureBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
#End Region
End Class
