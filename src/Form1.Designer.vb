Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlFormOut = New System.Windows.Forms.Panel()
        Me.pnlFormIn = New System.Windows.Forms.Panel()
        Me.pnlTitulo = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.picLogoTELSAREX = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlCOM = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbListaPuertos = New System.Windows.Forms.ComboBox()
        Me.lnkRefrescarCOM = New System.Windows.Forms.LinkLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlIP = New System.Windows.Forms.Panel()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtIP = New System.Windows.Forms.TextBox()
        Me.LabelX59 = New System.Windows.Forms.Label()
        Me.nudPuertoClienteIP = New System.Windows.Forms.NumericUpDown()
        Me.btnIPConectar = New System.Windows.Forms.Button()
        Me.btnLeerDispositivo = New System.Windows.Forms.Button()
        Me.btnEscribirDispositivo = New System.Windows.Forms.Button()
        Me.btnBorrarMemo = New System.Windows.Forms.Button()
        Me.btnLeerFichero = New System.Windows.Forms.Button()
        Me.btnEscribirFichero = New System.Windows.Forms.Button()
        Me.lblIntento = New System.Windows.Forms.Label()
        Me.lblInfoModoTest = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.pnlWarning = New System.Windows.Forms.Panel()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.btnGeneral = New System.Windows.Forms.Button()
        Me.btnExternals = New System.Windows.Forms.Button()
        Me.btnAnalog = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cmbCanal2 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbCanal3 = New System.Windows.Forms.ComboBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbAIS_TipoComm = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbAIS_Baudrate = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbAIS_ResetOutput = New System.Windows.Forms.ComboBox()
        Me.chkAIS_Msg21 = New System.Windows.Forms.CheckBox()
        Me.pnlMsg21 = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cmbAIS_Light = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbAIS_ErrorLight = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudLatA_grados = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudLatA_min = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbLatA = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.nudLonA_grados = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nudLonA_min = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbLonA = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudLatB_grados = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nudLatB_min = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cmbLatB = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.nudLonB_grados = New System.Windows.Forms.NumericUpDown()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.nudLonB_min = New System.Windows.Forms.NumericUpDown()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.cmbLonB = New System.Windows.Forms.ComboBox()
        Me.chkAIS_Msg12 = New System.Windows.Forms.CheckBox()
        Me.pnlMsg12 = New System.Windows.Forms.Panel()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txtAIS_Mensaje = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbExtOut_State1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudExtOut_Temp1 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbExtOut_State2 = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.nudExtOut_Temp2 = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cmbExtOut_State3 = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nudExtOut_Temp3 = New System.Windows.Forms.NumericUpDown()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cmbExtOut_State4 = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.nudExtOut_Temp4 = New System.Windows.Forms.NumericUpDown()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmbExt_Func1 = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cmbExt_State1 = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.nudExt_Temp1 = New System.Windows.Forms.NumericUpDown()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.nudExt_Min1 = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cmbExt_Func2 = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cmbExt_State2 = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.nudExt_Temp2 = New System.Windows.Forms.NumericUpDown()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.nudExt_Min2 = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cmbExt_Func3 = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cmbExt_State3 = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nudExt_Temp3 = New System.Windows.Forms.NumericUpDown()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.nudExt_Min3 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbExt_Func4 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbExt_State4 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudExt_Temp4 = New System.Windows.Forms.NumericUpDown()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.nudExt_Min4 = New System.Windows.Forms.NumericUpDown()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.nudAn1_vBatAl_ON = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nudAn1_vBatAl_OFF = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudAn1_FactA = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cmbAn1_FactB_Signo = New System.Windows.Forms.ComboBox()
        Me.nudAn1_FactB = New System.Windows.Forms.NumericUpDown()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.nudAn2_vBatAl_ON = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudAn2_vBatAl_OFF = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudAn2_FactA = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbAn2_FactB_Signo = New System.Windows.Forms.ComboBox()
        Me.nudAn2_FactB = New System.Windows.Forms.NumericUpDown()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nudPowerBatON = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudPowerBatOFF = New System.Windows.Forms.NumericUpDown()
        Me.pnlEB = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.lblEB_Channel = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cmbEB_TipoComm = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cmbEB_Baudrate = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.cmbEB_ResetOutput = New System.Windows.Forms.ComboBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.nudEB_KeepAlive = New System.Windows.Forms.NumericUpDown()
        Me.pnlOC = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblOC_Channel = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cmbOC_TipoComm = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.cmbOC_Baudrate = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cmbOC_ResetOutput = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.nudOC_KeepAlive = New System.Windows.Forms.NumericUpDown()
        Me.pnlEMA = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblEMA_Channel = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.cmbEMA_TipoComm = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cmbEMA_Baudrate = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cmbEMA_ResetOutput = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cmbEMA_WinDir = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.nudEMA_RetardoIni = New System.Windows.Forms.NumericUpDown()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.nudEMA_SampleInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.nudEMA_TimeOut = New System.Windows.Forms.NumericUpDown()
        Me.comActivo = New System.IO.Ports.SerialPort(Me.components)
        Me.pnlFormOut.SuspendLayout()
        Me.pnlFormIn.SuspendLayout()
        Me.pnlTitulo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlCOM.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlIP.SuspendLayout()
        Me.pnlWarning.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.pnlMsg21.SuspendLayout()
        Me.pnlMsg12.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlEB.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.pnlOC.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.pnlEMA.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogoTELSAREX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPuertoClienteIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLatA_grados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLatA_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLonA_grados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLonA_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLatB_grados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLatB_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLonB_grados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLonB_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtOut_Temp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtOut_Temp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtOut_Temp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtOut_Temp4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExt_Temp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExt_Min1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExt_Temp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExt_Min2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExt_Temp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExt_Min3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExt_Temp4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExt_Min4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAn1_vBatAl_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAn1_vBatAl_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAn1_FactA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAn1_FactB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAn2_vBatAl_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAn2_vBatAl_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAn2_FactA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAn2_FactB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPowerBatON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPowerBatOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEB_KeepAlive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOC_KeepAlive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEMA_RetardoIni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEMA_SampleInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEMA_TimeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlFormOut
        '
        Me.pnlFormOut.Controls.Add(Me.pnlFormIn)
        Me.pnlFormOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.pnlFormOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFormOut.Location = New System.Drawing.Point(0, 0)
        Me.pnlFormOut.Name = "pnlFormOut"
        Me.pnlFormOut.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFormOut.Size = New System.Drawing.Size(1000, 700)
        Me.pnlFormOut.TabIndex = 0
        '
        'pnlFormIn
        '
        Me.pnlFormIn.Controls.Add(Me.TabControl1)
        Me.pnlFormIn.Controls.Add(Me.btnAnalog)
        Me.pnlFormIn.Controls.Add(Me.btnExternals)
        Me.pnlFormIn.Controls.Add(Me.btnGeneral)
        Me.pnlFormIn.Controls.Add(Me.pnlWarning)
        Me.pnlFormIn.Controls.Add(Me.lblVersion)
        Me.pnlFormIn.Controls.Add(Me.lblInfoModoTest)
        Me.pnlFormIn.Controls.Add(Me.lblIntento)
        Me.pnlFormIn.Controls.Add(Me.btnEscribirFichero)
        Me.pnlFormIn.Controls.Add(Me.btnLeerFichero)
        Me.pnlFormIn.Controls.Add(Me.btnBorrarMemo)
        Me.pnlFormIn.Controls.Add(Me.btnEscribirDispositivo)
        Me.pnlFormIn.Controls.Add(Me.btnLeerDispositivo)
        Me.pnlFormIn.Controls.Add(Me.Panel1)
        Me.pnlFormIn.Controls.Add(Me.picLogoTELSAREX)
        Me.pnlFormIn.Controls.Add(Me.pnlTitulo)
        Me.pnlFormIn.BackColor = System.Drawing.Color.White
        Me.pnlFormIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFormIn.Location = New System.Drawing.Point(1, 1)
        Me.pnlFormIn.Name = "pnlFormIn"
        Me.pnlFormIn.Size = New System.Drawing.Size(998, 698)
        Me.pnlFormIn.TabIndex = 0
        '
        'pnlTitulo
        '
        Me.pnlTitulo.Controls.Add(Me.btnCerrar)
        Me.pnlTitulo.Controls.Add(Me.lblTitulo)
        Me.pnlTitulo.Controls.Add(Me.PictureBox2)
        Me.pnlTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.pnlTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitulo.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitulo.Name = "pnlTitulo"
        Me.pnlTitulo.Size = New System.Drawing.Size(998, 40)
        Me.pnlTitulo.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(6, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.White
        Me.lblTitulo.Location = New System.Drawing.Point(44, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(300, 24)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "StationCoast"
        '
        'btnCerrar
        '
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.FlatAppearance.BorderSize = 0
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.ForeColor = System.Drawing.Color.White
        Me.btnCerrar.Location = New System.Drawing.Point(958, 5)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(35, 30)
        Me.btnCerrar.TabIndex = 2
        Me.btnCerrar.Text = "X"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'picLogoTELSAREX
        '
        Me.picLogoTELSAREX.Location = New System.Drawing.Point(10, 50)
        Me.picLogoTELSAREX.Name = "picLogoTELSAREX"
        Me.picLogoTELSAREX.Size = New System.Drawing.Size(220, 60)
        Me.picLogoTELSAREX.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.pnlCOM)
        Me.Panel1.Location = New System.Drawing.Point(10, 118)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(220, 180)
        Me.Panel1.TabIndex = 2
        '
        'pnlCOM
        '
        Me.pnlCOM.Controls.Add(Me.lnkRefrescarCOM)
        Me.pnlCOM.Controls.Add(Me.cmbListaPuertos)
        Me.pnlCOM.Controls.Add(Me.Label12)
        Me.pnlCOM.Location = New System.Drawing.Point(0, 0)
        Me.pnlCOM.Name = "pnlCOM"
        Me.pnlCOM.Size = New System.Drawing.Size(220, 55)
        Me.pnlCOM.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Port"
        '
        'cmbListaPuertos
        '
        Me.cmbListaPuertos.Location = New System.Drawing.Point(3, 25)
        Me.cmbListaPuertos.Name = "cmbListaPuertos"
        Me.cmbListaPuertos.Size = New System.Drawing.Size(140, 21)
        Me.cmbListaPuertos.TabIndex = 1
        '
        'lnkRefrescarCOM
        '
        Me.lnkRefrescarCOM.Location = New System.Drawing.Point(150, 28)
        Me.lnkRefrescarCOM.Name = "lnkRefrescarCOM"
        Me.lnkRefrescarCOM.Size = New System.Drawing.Size(65, 17)
        Me.lnkRefrescarCOM.TabIndex = 2
        Me.lnkRefrescarCOM.Text = "Refresh"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.pnlIP)
        Me.Panel3.Location = New System.Drawing.Point(0, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(220, 115)
        Me.Panel3.TabIndex = 1
        '
        'pnlIP
        '
        Me.pnlIP.Controls.Add(Me.btnIPConectar)
        Me.pnlIP.Controls.Add(Me.nudPuertoClienteIP)
        Me.pnlIP.Controls.Add(Me.LabelX59)
        Me.pnlIP.Controls.Add(Me.txtIP)
        Me.pnlIP.Controls.Add(Me.Label91)
        Me.pnlIP.Enabled = False
        Me.pnlIP.Location = New System.Drawing.Point(0, 0)
        Me.pnlIP.Name = "pnlIP"
        Me.pnlIP.Size = New System.Drawing.Size(220, 115)
        Me.pnlIP.TabIndex = 0
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(3, 5)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(140, 17)
        Me.Label91.TabIndex = 0
        Me.Label91.Text = "IP address"
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(3, 25)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(140, 20)
        Me.txtIP.TabIndex = 1
        '
        'LabelX59
        '
        Me.LabelX59.Location = New System.Drawing.Point(150, 5)
        Me.LabelX59.Name = "LabelX59"
        Me.LabelX59.Size = New System.Drawing.Size(65, 17)
        Me.LabelX59.TabIndex = 2
        Me.LabelX59.Text = "Port"
        '
        'nudPuertoClienteIP
        '
        Me.nudPuertoClienteIP.Location = New System.Drawing.Point(150, 25)
        Me.nudPuertoClienteIP.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudPuertoClienteIP.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPuertoClienteIP.Name = "nudPuertoClienteIP"
        Me.nudPuertoClienteIP.Size = New System.Drawing.Size(65, 20)
        Me.nudPuertoClienteIP.TabIndex = 3
        Me.nudPuertoClienteIP.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'btnIPConectar
        '
        Me.btnIPConectar.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnIPConectar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIPConectar.Location = New System.Drawing.Point(3, 55)
        Me.btnIPConectar.Name = "btnIPConectar"
        Me.btnIPConectar.Size = New System.Drawing.Size(212, 30)
        Me.btnIPConectar.TabIndex = 4
        Me.btnIPConectar.Text = "OPEN"
        '
        'btnLeerDispositivo
        '
        Me.btnLeerDispositivo.Location = New System.Drawing.Point(10, 305)
        Me.btnLeerDispositivo.Name = "btnLeerDispositivo"
        Me.btnLeerDispositivo.Size = New System.Drawing.Size(220, 36)
        Me.btnLeerDispositivo.TabIndex = 3
        Me.btnLeerDispositivo.Text = "Read beacon"
        Me.btnLeerDispositivo.UseVisualStyleBackColor = True
        '
        'btnEscribirDispositivo
        '
        Me.btnEscribirDispositivo.Location = New System.Drawing.Point(10, 347)
        Me.btnEscribirDispositivo.Name = "btnEscribirDispositivo"
        Me.btnEscribirDispositivo.Size = New System.Drawing.Size(220, 36)
        Me.btnEscribirDispositivo.TabIndex = 4
        Me.btnEscribirDispositivo.Text = "Write beacon"
        Me.btnEscribirDispositivo.UseVisualStyleBackColor = True
        '
        'btnBorrarMemo
        '
        Me.btnBorrarMemo.Location = New System.Drawing.Point(10, 389)
        Me.btnBorrarMemo.Name = "btnBorrarMemo"
        Me.btnBorrarMemo.Size = New System.Drawing.Size(220, 36)
        Me.btnBorrarMemo.TabIndex = 5
        Me.btnBorrarMemo.Text = "Clear memory"
        Me.btnBorrarMemo.UseVisualStyleBackColor = True
        '
        'btnLeerFichero
        '
        Me.btnLeerFichero.Location = New System.Drawing.Point(10, 431)
        Me.btnLeerFichero.Name = "btnLeerFichero"
        Me.btnLeerFichero.Size = New System.Drawing.Size(220, 36)
        Me.btnLeerFichero.TabIndex = 6
        Me.btnLeerFichero.Text = "Load file"
        Me.btnLeerFichero.UseVisualStyleBackColor = True
        '
        'btnEscribirFichero
        '
        Me.btnEscribirFichero.Location = New System.Drawing.Point(10, 473)
        Me.btnEscribirFichero.Name = "btnEscribirFichero"
        Me.btnEscribirFichero.Size = New System.Drawing.Size(220, 36)
        Me.btnEscribirFichero.TabIndex = 7
        Me.btnEscribirFichero.Text = "Save file"
        Me.btnEscribirFichero.UseVisualStyleBackColor = True
        '
        'lblIntento
        '
        Me.lblIntento.Location = New System.Drawing.Point(10, 520)
        Me.lblIntento.Name = "lblIntento"
        Me.lblIntento.Size = New System.Drawing.Size(220, 20)
        Me.lblIntento.TabIndex = 8
        Me.lblIntento.Text = "Retry:"
        Me.lblIntento.Visible = False
        '
        'lblInfoModoTest
        '
        Me.lblInfoModoTest.Location = New System.Drawing.Point(10, 545)
        Me.lblInfoModoTest.Name = "lblInfoModoTest"
        Me.lblInfoModoTest.Size = New System.Drawing.Size(220, 20)
        Me.lblInfoModoTest.TabIndex = 9
        Me.lblInfoModoTest.Text = "Test mode"
        Me.lblInfoModoTest.Visible = False
        '
        'lblVersion
        '
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblVersion.Location = New System.Drawing.Point(10, 665)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(220, 20)
        Me.lblVersion.TabIndex = 10
        Me.lblVersion.Text = "Version"
        '
        'pnlWarning
        '
        Me.pnlWarning.Controls.Add(Me.lblWarning)
        Me.pnlWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.pnlWarning.Location = New System.Drawing.Point(240, 655)
        Me.pnlWarning.Name = "pnlWarning"
        Me.pnlWarning.Size = New System.Drawing.Size(750, 35)
        Me.pnlWarning.TabIndex = 11
        Me.pnlWarning.Visible = False
        '
        'lblWarning
        '
        Me.lblWarning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWarning.ForeColor = System.Drawing.Color.White
        Me.lblWarning.Location = New System.Drawing.Point(0, 0)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(750, 35)
        Me.lblWarning.TabIndex = 0
        Me.lblWarning.Text = ""
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGeneral
        '
        Me.btnGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btnGeneral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeneral.ForeColor = System.Drawing.Color.White
        Me.btnGeneral.Location = New System.Drawing.Point(240, 48)
        Me.btnGeneral.Name = "btnGeneral"
        Me.btnGeneral.Size = New System.Drawing.Size(120, 30)
        Me.btnGeneral.TabIndex = 12
        Me.btnGeneral.Tag = "1"
        Me.btnGeneral.Text = "General"
        '
        'btnExternals
        '
        Me.btnExternals.BackColor = System.Drawing.Color.White
        Me.btnExternals.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExternals.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btnExternals.Location = New System.Drawing.Point(362, 48)
        Me.btnExternals.Name = "btnExternals"
        Me.btnExternals.Size = New System.Drawing.Size(120, 30)
        Me.btnExternals.TabIndex = 13
        Me.btnExternals.Tag = "0"
        Me.btnExternals.Text = "Externals"
        '
        'btnAnalog
        '
        Me.btnAnalog.BackColor = System.Drawing.Color.White
        Me.btnAnalog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnalog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btnAnalog.Location = New System.Drawing.Point(484, 48)
        Me.btnAnalog.Name = "btnAnalog"
        Me.btnAnalog.Size = New System.Drawing.Size(120, 30)
        Me.btnAnalog.TabIndex = 14
        Me.btnAnalog.Tag = "0"
        Me.btnAnalog.Text = "Analog"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 28)
        Me.TabControl1.Location = New System.Drawing.Point(240, 48)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(750, 600)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel8)
        Me.TabPage1.Controls.Add(Me.Panel11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 32)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(742, 564)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel13)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 32)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(742, 564)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Externals"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel9)
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Controls.Add(Me.Panel17)
        Me.TabPage3.Location = New System.Drawing.Point(4, 32)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(742, 564)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Analog"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.pnlEMA)
        Me.TabPage4.Controls.Add(Me.pnlOC)
        Me.TabPage4.Controls.Add(Me.pnlEB)
        Me.TabPage4.Location = New System.Drawing.Point(4, 32)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(742, 564)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Devices"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel11.Location = New System.Drawing.Point(10, 8)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel11.Size = New System.Drawing.Size(370, 145)
        Me.Panel11.TabIndex = 0
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.cmbCanal3)
        Me.Panel12.Controls.Add(Me.Label20)
        Me.Panel12.Controls.Add(Me.cmbCanal2)
        Me.Panel12.Controls.Add(Me.Label39)
        Me.Panel12.Controls.Add(Me.TextBox1)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Controls.Add(Me.txtName)
        Me.Panel12.Controls.Add(Me.Label70)
        Me.Panel12.Controls.Add(Me.Label71)
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(1, 1)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(368, 143)
        Me.Panel12.TabIndex = 0
        '
        'Label71
        '
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label71.Location = New System.Drawing.Point(5, 4)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(200, 17)
        Me.Label71.TabIndex = 0
        Me.Label71.Text = "General"
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(5, 31)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(90, 17)
        Me.Label70.TabIndex = 1
        Me.Label70.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(98, 28)
        Me.txtName.MaxLength = 20
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(200, 21)
        Me.txtName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Channel 1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(98, 56)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(200, 21)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "AIS"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(5, 87)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 17)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "Channel 2"
        '
        'cmbCanal2
        '
        Me.cmbCanal2.Items.AddRange(New Object() {"Disable", "Base Station", "Oceancom", "EMA"})
        Me.cmbCanal2.Location = New System.Drawing.Point(98, 84)
        Me.cmbCanal2.Name = "cmbCanal2"
        Me.cmbCanal2.Size = New System.Drawing.Size(200, 21)
        Me.cmbCanal2.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(5, 115)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 17)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Channel 3"
        '
        'cmbCanal3
        '
        Me.cmbCanal3.Items.AddRange(New Object() {"Disable", "Base Station", "Oceancom", "EMA"})
        Me.cmbCanal3.Location = New System.Drawing.Point(98, 112)
        Me.cmbCanal3.Name = "cmbCanal3"
        Me.cmbCanal3.Size = New System.Drawing.Size(200, 21)
        Me.cmbCanal3.TabIndex = 8
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Panel15)
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel8.Location = New System.Drawing.Point(390, 8)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel8.Size = New System.Drawing.Size(345, 380)
        Me.Panel8.TabIndex = 1
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.pnlMsg12)
        Me.Panel15.Controls.Add(Me.chkAIS_Msg12)
        Me.Panel15.Controls.Add(Me.pnlMsg21)
        Me.Panel15.Controls.Add(Me.chkAIS_Msg21)
        Me.Panel15.Controls.Add(Me.cmbAIS_ResetOutput)
        Me.Panel15.Controls.Add(Me.Label31)
        Me.Panel15.Controls.Add(Me.cmbAIS_Baudrate)
        Me.Panel15.Controls.Add(Me.Label32)
        Me.Panel15.Controls.Add(Me.cmbAIS_TipoComm)
        Me.Panel15.Controls.Add(Me.Label33)
        Me.Panel15.Controls.Add(Me.Label24)
        Me.Panel15.BackColor = System.Drawing.Color.White
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(1, 1)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(343, 378)
        Me.Panel15.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(5, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(200, 17)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "AIS"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(5, 29)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(90, 17)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "Comm. type"
        '
        'cmbAIS_TipoComm
        '
        Me.cmbAIS_TipoComm.Location = New System.Drawing.Point(98, 26)
        Me.cmbAIS_TipoComm.Name = "cmbAIS_TipoComm"
        Me.cmbAIS_TipoComm.Size = New System.Drawing.Size(140, 21)
        Me.cmbAIS_TipoComm.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(5, 53)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(90, 17)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Baudrate"
        '
        'cmbAIS_Baudrate
        '
        Me.cmbAIS_Baudrate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbAIS_Baudrate.Location = New System.Drawing.Point(98, 50)
        Me.cmbAIS_Baudrate.Name = "cmbAIS_Baudrate"
        Me.cmbAIS_Baudrate.Size = New System.Drawing.Size(140, 21)
        Me.cmbAIS_Baudrate.TabIndex = 4
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(5, 77)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(90, 17)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "Reset output"
        '
        'cmbAIS_ResetOutput
        '
        Me.cmbAIS_ResetOutput.Location = New System.Drawing.Point(98, 74)
        Me.cmbAIS_ResetOutput.Name = "cmbAIS_ResetOutput"
        Me.cmbAIS_ResetOutput.Size = New System.Drawing.Size(140, 21)
        Me.cmbAIS_ResetOutput.TabIndex = 6
        '
        'chkAIS_Msg21
        '
        Me.chkAIS_Msg21.Location = New System.Drawing.Point(5, 100)
        Me.chkAIS_Msg21.Name = "chkAIS_Msg21"
        Me.chkAIS_Msg21.Size = New System.Drawing.Size(150, 20)
        Me.chkAIS_Msg21.TabIndex = 7
        Me.chkAIS_Msg21.Text = "Msg 21"
        '
        'pnlMsg21
        '
        Me.pnlMsg21.Controls.Add(Me.cmbLonB)
        Me.pnlMsg21.Controls.Add(Me.Label83)
        Me.pnlMsg21.Controls.Add(Me.nudLonB_min)
        Me.pnlMsg21.Controls.Add(Me.Label84)
        Me.pnlMsg21.Controls.Add(Me.nudLonB_grados)
        Me.pnlMsg21.Controls.Add(Me.Label82)
        Me.pnlMsg21.Controls.Add(Me.cmbLatB)
        Me.pnlMsg21.Controls.Add(Me.Label55)
        Me.pnlMsg21.Controls.Add(Me.nudLatB_min)
        Me.pnlMsg21.Controls.Add(Me.Label54)
        Me.pnlMsg21.Controls.Add(Me.nudLatB_grados)
        Me.pnlMsg21.Controls.Add(Me.Label29)
        Me.pnlMsg21.Controls.Add(Me.cmbLonA)
        Me.pnlMsg21.Controls.Add(Me.Label19)
        Me.pnlMsg21.Controls.Add(Me.nudLonA_min)
        Me.pnlMsg21.Controls.Add(Me.Label18)
        Me.pnlMsg21.Controls.Add(Me.nudLonA_grados)
        Me.pnlMsg21.Controls.Add(Me.Label30)
        Me.pnlMsg21.Controls.Add(Me.cmbLatA)
        Me.pnlMsg21.Controls.Add(Me.Label17)
        Me.pnlMsg21.Controls.Add(Me.nudLatA_min)
        Me.pnlMsg21.Controls.Add(Me.Label16)
        Me.pnlMsg21.Controls.Add(Me.nudLatA_grados)
        Me.pnlMsg21.Controls.Add(Me.Label25)
        Me.pnlMsg21.Controls.Add(Me.cmbAIS_ErrorLight)
        Me.pnlMsg21.Controls.Add(Me.Label35)
        Me.pnlMsg21.Controls.Add(Me.cmbAIS_Light)
        Me.pnlMsg21.Controls.Add(Me.Label53)
        Me.pnlMsg21.Enabled = False
        Me.pnlMsg21.Location = New System.Drawing.Point(5, 122)
        Me.pnlMsg21.Name = "pnlMsg21"
        Me.pnlMsg21.Size = New System.Drawing.Size(330, 160)
        Me.pnlMsg21.TabIndex = 8
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(0, 5)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(90, 17)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Light"
        '
        'cmbAIS_Light
        '
        Me.cmbAIS_Light.Location = New System.Drawing.Point(93, 2)
        Me.cmbAIS_Light.Name = "cmbAIS_Light"
        Me.cmbAIS_Light.Size = New System.Drawing.Size(140, 21)
        Me.cmbAIS_Light.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(0, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 17)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Light error"
        '
        'cmbAIS_ErrorLight
        '
        Me.cmbAIS_ErrorLight.Location = New System.Drawing.Point(93, 26)
        Me.cmbAIS_ErrorLight.Name = "cmbAIS_ErrorLight"
        Me.cmbAIS_ErrorLight.Size = New System.Drawing.Size(140, 21)
        Me.cmbAIS_ErrorLight.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(0, 57)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 17)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Lat A"
        '
        'nudLatA_grados
        '
        Me.nudLatA_grados.Location = New System.Drawing.Point(63, 54)
        Me.nudLatA_grados.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.nudLatA_grados.Name = "nudLatA_grados"
        Me.nudLatA_grados.Size = New System.Drawing.Size(50, 20)
        Me.nudLatA_grados.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(115, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 17)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "º"
        '
        'nudLatA_min
        '
        Me.nudLatA_min.DecimalPlaces = 4
        Me.nudLatA_min.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nudLatA_min.Location = New System.Drawing.Point(131, 54)
        Me.nudLatA_min.Maximum = New Decimal(New Integer() {599999, 0, 0, 262144})
        Me.nudLatA_min.Name = "nudLatA_min"
        Me.nudLatA_min.Size = New System.Drawing.Size(75, 20)
        Me.nudLatA_min.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(208, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 17)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "'"
        '
        'cmbLatA
        '
        Me.cmbLatA.Items.AddRange(New Object() {"N", "S"})
        Me.cmbLatA.Location = New System.Drawing.Point(224, 54)
        Me.cmbLatA.Name = "cmbLatA"
        Me.cmbLatA.Size = New System.Drawing.Size(45, 21)
        Me.cmbLatA.TabIndex = 9
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(0, 83)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(60, 17)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "Lon A"
        '
        'nudLonA_grados
        '
        Me.nudLonA_grados.Location = New System.Drawing.Point(63, 80)
        Me.nudLonA_grados.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nudLonA_grados.Name = "nudLonA_grados"
        Me.nudLonA_grados.Size = New System.Drawing.Size(50, 20)
        Me.nudLonA_grados.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(115, 83)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 17)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "º"
        '
        'nudLonA_min
        '
        Me.nudLonA_min.DecimalPlaces = 4
        Me.nudLonA_min.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nudLonA_min.Location = New System.Drawing.Point(131, 80)
        Me.nudLonA_min.Maximum = New Decimal(New Integer() {599999, 0, 0, 262144})
        Me.nudLonA_min.Name = "nudLonA_min"
        Me.nudLonA_min.Size = New System.Drawing.Size(75, 20)
        Me.nudLonA_min.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(208, 83)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 17)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "'"
        '
        'cmbLonA
        '
        Me.cmbLonA.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLonA.Location = New System.Drawing.Point(224, 80)
        Me.cmbLonA.Name = "cmbLonA"
        Me.cmbLonA.Size = New System.Drawing.Size(45, 21)
        Me.cmbLonA.TabIndex = 15
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(0, 109)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 17)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "Lat B"
        '
        'nudLatB_grados
        '
        Me.nudLatB_grados.Location = New System.Drawing.Point(63, 106)
        Me.nudLatB_grados.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.nudLatB_grados.Name = "nudLatB_grados"
        Me.nudLatB_grados.Size = New System.Drawing.Size(50, 20)
        Me.nudLatB_grados.TabIndex = 17
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(115, 109)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(14, 17)
        Me.Label54.TabIndex = 18
        Me.Label54.Text = "º"
        '
        'nudLatB_min
        '
        Me.nudLatB_min.DecimalPlaces = 4
        Me.nudLatB_min.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nudLatB_min.Location = New System.Drawing.Point(131, 106)
        Me.nudLatB_min.Maximum = New Decimal(New Integer() {599999, 0, 0, 262144})
        Me.nudLatB_min.Name = "nudLatB_min"
        Me.nudLatB_min.Size = New System.Drawing.Size(75, 20)
        Me.nudLatB_min.TabIndex = 19
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(208, 109)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(14, 17)
        Me.Label55.TabIndex = 20
        Me.Label55.Text = "'"
        '
        'cmbLatB
        '
        Me.cmbLatB.Items.AddRange(New Object() {"N", "S"})
        Me.cmbLatB.Location = New System.Drawing.Point(224, 106)
        Me.cmbLatB.Name = "cmbLatB"
        Me.cmbLatB.Size = New System.Drawing.Size(45, 21)
        Me.cmbLatB.TabIndex = 21
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(0, 135)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(60, 17)
        Me.Label82.TabIndex = 22
        Me.Label82.Text = "Lon B"
        '
        'nudLonB_grados
        '
        Me.nudLonB_grados.Location = New System.Drawing.Point(63, 132)
        Me.nudLonB_grados.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nudLonB_grados.Name = "nudLonB_grados"
        Me.nudLonB_grados.Size = New System.Drawing.Size(50, 20)
        Me.nudLonB_grados.TabIndex = 23
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(115, 135)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(14, 17)
        Me.Label84.TabIndex = 24
        Me.Label84.Text = "º"
        '
        'nudLonB_min
        '
        Me.nudLonB_min.DecimalPlaces = 4
        Me.nudLonB_min.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nudLonB_min.Location = New System.Drawing.Point(131, 132)
        Me.nudLonB_min.Maximum = New Decimal(New Integer() {599999, 0, 0, 262144})
        Me.nudLonB_min.Name = "nudLonB_min"
        Me.nudLonB_min.Size = New System.Drawing.Size(75, 20)
        Me.nudLonB_min.TabIndex = 25
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(208, 135)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(14, 17)
        Me.Label83.TabIndex = 26
        Me.Label83.Text = "'"
        '
        'cmbLonB
        '
        Me.cmbLonB.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLonB.Location = New System.Drawing.Point(224, 132)
        Me.cmbLonB.Name = "cmbLonB"
        Me.cmbLonB.Size = New System.Drawing.Size(45, 21)
        Me.cmbLonB.TabIndex = 27
        '
        'chkAIS_Msg12
        '
        Me.chkAIS_Msg12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAIS_Msg12.Checked = True
        Me.chkAIS_Msg12.Location = New System.Drawing.Point(5, 288)
        Me.chkAIS_Msg12.Name = "chkAIS_Msg12"
        Me.chkAIS_Msg12.Size = New System.Drawing.Size(150, 20)
        Me.chkAIS_Msg12.TabIndex = 9
        Me.chkAIS_Msg12.Text = "Msg 12"
        '
        'pnlMsg12
        '
        Me.pnlMsg12.Controls.Add(Me.txtAIS_Mensaje)
        Me.pnlMsg12.Controls.Add(Me.Label81)
        Me.pnlMsg12.Location = New System.Drawing.Point(5, 310)
        Me.pnlMsg12.Name = "pnlMsg12"
        Me.pnlMsg12.Size = New System.Drawing.Size(330, 60)
        Me.pnlMsg12.TabIndex = 10
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(0, 3)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(60, 17)
        Me.Label81.TabIndex = 0
        Me.Label81.Text = "Message"
        '
        'txtAIS_Mensaje
        '
        Me.txtAIS_Mensaje.Location = New System.Drawing.Point(63, 0)
        Me.txtAIS_Mensaje.MaxLength = 64
        Me.txtAIS_Mensaje.Multiline = True
        Me.txtAIS_Mensaje.Name = "txtAIS_Mensaje"
        Me.txtAIS_Mensaje.Size = New System.Drawing.Size(262, 55)
        Me.txtAIS_Mensaje.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(10, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel2.Size = New System.Drawing.Size(720, 135)
        Me.Panel2.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.nudExtOut_Temp4)
        Me.Panel7.Controls.Add(Me.Label64)
        Me.Panel7.Controls.Add(Me.cmbExtOut_State4)
        Me.Panel7.Controls.Add(Me.Label63)
        Me.Panel7.Controls.Add(Me.Label62)
        Me.Panel7.Controls.Add(Me.nudExtOut_Temp3)
        Me.Panel7.Controls.Add(Me.Label60)
        Me.Panel7.Controls.Add(Me.cmbExtOut_State3)
        Me.Panel7.Controls.Add(Me.Label58)
        Me.Panel7.Controls.Add(Me.Label57)
        Me.Panel7.Controls.Add(Me.nudExtOut_Temp2)
        Me.Panel7.Controls.Add(Me.Label56)
        Me.Panel7.Controls.Add(Me.cmbExtOut_State2)
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.nudExtOut_Temp1)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.cmbExtOut_State1)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(1, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(718, 133)
        Me.Panel7.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(5, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "External outputs"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(5, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Output 1"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(80, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 17)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "State"
        '
        'cmbExtOut_State1
        '
        Me.cmbExtOut_State1.Items.AddRange(New Object() {"Disable", "Normally open", "Normally closed"})
        Me.cmbExtOut_State1.Location = New System.Drawing.Point(128, 26)
        Me.cmbExtOut_State1.Name = "cmbExtOut_State1"
        Me.cmbExtOut_State1.Size = New System.Drawing.Size(130, 21)
        Me.cmbExtOut_State1.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(270, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 17)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Timing (s)"
        '
        'nudExtOut_Temp1
        '
        Me.nudExtOut_Temp1.DecimalPlaces = 1
        Me.nudExtOut_Temp1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExtOut_Temp1.Location = New System.Drawing.Point(343, 26)
        Me.nudExtOut_Temp1.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.nudExtOut_Temp1.Name = "nudExtOut_Temp1"
        Me.nudExtOut_Temp1.Size = New System.Drawing.Size(80, 21)
        Me.nudExtOut_Temp1.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(5, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 17)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Output 2"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(80, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 17)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "State"
        '
        'cmbExtOut_State2
        '
        Me.cmbExtOut_State2.Items.AddRange(New Object() {"Disable", "Normally open", "Normally closed"})
        Me.cmbExtOut_State2.Location = New System.Drawing.Point(128, 52)
        Me.cmbExtOut_State2.Name = "cmbExtOut_State2"
        Me.cmbExtOut_State2.Size = New System.Drawing.Size(130, 21)
        Me.cmbExtOut_State2.TabIndex = 8
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(270, 55)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(70, 17)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "Timing (s)"
        '
        'nudExtOut_Temp2
        '
        Me.nudExtOut_Temp2.DecimalPlaces = 1
        Me.nudExtOut_Temp2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExtOut_Temp2.Location = New System.Drawing.Point(343, 52)
        Me.nudExtOut_Temp2.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.nudExtOut_Temp2.Name = "nudExtOut_Temp2"
        Me.nudExtOut_Temp2.Size = New System.Drawing.Size(80, 21)
        Me.nudExtOut_Temp2.TabIndex = 10
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(5, 81)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(70, 17)
        Me.Label57.TabIndex = 11
        Me.Label57.Text = "Output 3"
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(80, 81)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(45, 17)
        Me.Label58.TabIndex = 12
        Me.Label58.Text = "State"
        '
        'cmbExtOut_State3
        '
        Me.cmbExtOut_State3.Items.AddRange(New Object() {"Disable", "Normally open", "Normally closed"})
        Me.cmbExtOut_State3.Location = New System.Drawing.Point(128, 78)
        Me.cmbExtOut_State3.Name = "cmbExtOut_State3"
        Me.cmbExtOut_State3.Size = New System.Drawing.Size(130, 21)
        Me.cmbExtOut_State3.TabIndex = 13
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(270, 81)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(70, 17)
        Me.Label60.TabIndex = 14
        Me.Label60.Text = "Timing (s)"
        '
        'nudExtOut_Temp3
        '
        Me.nudExtOut_Temp3.DecimalPlaces = 1
        Me.nudExtOut_Temp3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExtOut_Temp3.Location = New System.Drawing.Point(343, 78)
        Me.nudExtOut_Temp3.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.nudExtOut_Temp3.Name = "nudExtOut_Temp3"
        Me.nudExtOut_Temp3.Size = New System.Drawing.Size(80, 21)
        Me.nudExtOut_Temp3.TabIndex = 15
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(5, 107)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(70, 17)
        Me.Label62.TabIndex = 16
        Me.Label62.Text = "Output 4"
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(80, 107)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(45, 17)
        Me.Label63.TabIndex = 17
        Me.Label63.Text = "State"
        '
        'cmbExtOut_State4
        '
        Me.cmbExtOut_State4.Items.AddRange(New Object() {"Disable", "Normally open", "Normally closed"})
        Me.cmbExtOut_State4.Location = New System.Drawing.Point(128, 104)
        Me.cmbExtOut_State4.Name = "cmbExtOut_State4"
        Me.cmbExtOut_State4.Size = New System.Drawing.Size(130, 21)
        Me.cmbExtOut_State4.TabIndex = 18
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(270, 107)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(70, 17)
        Me.Label64.TabIndex = 19
        Me.Label64.Text = "Timing (s)"
        '
        'nudExtOut_Temp4
        '
        Me.nudExtOut_Temp4.DecimalPlaces = 1
        Me.nudExtOut_Temp4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExtOut_Temp4.Location = New System.Drawing.Point(343, 104)
        Me.nudExtOut_Temp4.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.nudExtOut_Temp4.Name = "nudExtOut_Temp4"
        Me.nudExtOut_Temp4.Size = New System.Drawing.Size(80, 21)
        Me.nudExtOut_Temp4.TabIndex = 20
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel13.Location = New System.Drawing.Point(10, 155)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel13.Size = New System.Drawing.Size(720, 135)
        Me.Panel13.TabIndex = 1
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.nudExt_Min4)
        Me.Panel14.Controls.Add(Me.Label88)
        Me.Panel14.Controls.Add(Me.nudExt_Temp4)
        Me.Panel14.Controls.Add(Me.Label5)
        Me.Panel14.Controls.Add(Me.cmbExt_State4)
        Me.Panel14.Controls.Add(Me.Label4)
        Me.Panel14.Controls.Add(Me.cmbExt_Func4)
        Me.Panel14.Controls.Add(Me.Label3)
        Me.Panel14.Controls.Add(Me.Label1)
        Me.Panel14.Controls.Add(Me.nudExt_Min3)
        Me.Panel14.Controls.Add(Me.Label87)
        Me.Panel14.Controls.Add(Me.nudExt_Temp3)
        Me.Panel14.Controls.Add(Me.Label51)
        Me.Panel14.Controls.Add(Me.cmbExt_State3)
        Me.Panel14.Controls.Add(Me.Label50)
        Me.Panel14.Controls.Add(Me.cmbExt_Func3)
        Me.Panel14.Controls.Add(Me.Label48)
        Me.Panel14.Controls.Add(Me.Label49)
        Me.Panel14.Controls.Add(Me.nudExt_Min2)
        Me.Panel14.Controls.Add(Me.Label86)
        Me.Panel14.Controls.Add(Me.nudExt_Temp2)
        Me.Panel14.Controls.Add(Me.Label46)
        Me.Panel14.Controls.Add(Me.cmbExt_State2)
        Me.Panel14.Controls.Add(Me.Label47)
        Me.Panel14.Controls.Add(Me.cmbExt_Func2)
        Me.Panel14.Controls.Add(Me.Label42)
        Me.Panel14.Controls.Add(Me.Label41)
        Me.Panel14.Controls.Add(Me.nudExt_Min1)
        Me.Panel14.Controls.Add(Me.Label85)
        Me.Panel14.Controls.Add(Me.nudExt_Temp1)
        Me.Panel14.Controls.Add(Me.Label43)
        Me.Panel14.Controls.Add(Me.cmbExt_State1)
        Me.Panel14.Controls.Add(Me.Label44)
        Me.Panel14.Controls.Add(Me.cmbExt_Func1)
        Me.Panel14.Controls.Add(Me.Label45)
        Me.Panel14.Controls.Add(Me.Label40)
        Me.Panel14.Controls.Add(Me.Label34)
        Me.Panel14.BackColor = System.Drawing.Color.White
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(1, 1)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(718, 133)
        Me.Panel14.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(5, 4)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(200, 17)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "External inputs"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(5, 29)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(60, 17)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "Input 1"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(68, 29)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 17)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Functionality"
        '
        'cmbExt_Func1
        '
        Me.cmbExt_Func1.Items.AddRange(New Object() {"Disable", "Timer", "Alarm", "Light status"})
        Me.cmbExt_Func1.Location = New System.Drawing.Point(146, 26)
        Me.cmbExt_Func1.Name = "cmbExt_Func1"
        Me.cmbExt_Func1.Size = New System.Drawing.Size(100, 21)
        Me.cmbExt_Func1.TabIndex = 3
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(252, 29)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 17)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "State"
        '
        'cmbExt_State1
        '
        Me.cmbExt_State1.Items.AddRange(New Object() {"Disable", "Active high", "Active low"})
        Me.cmbExt_State1.Location = New System.Drawing.Point(295, 26)
        Me.cmbExt_State1.Name = "cmbExt_State1"
        Me.cmbExt_State1.Size = New System.Drawing.Size(95, 21)
        Me.cmbExt_State1.TabIndex = 5
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(395, 29)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(65, 17)
        Me.Label43.TabIndex = 6
        Me.Label43.Text = "Timing (s)"
        '
        'nudExt_Temp1
        '
        Me.nudExt_Temp1.DecimalPlaces = 1
        Me.nudExt_Temp1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExt_Temp1.Location = New System.Drawing.Point(463, 26)
        Me.nudExt_Temp1.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.nudExt_Temp1.Name = "nudExt_Temp1"
        Me.nudExt_Temp1.Size = New System.Drawing.Size(70, 21)
        Me.nudExt_Temp1.TabIndex = 7
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(540, 29)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(75, 17)
        Me.Label85.TabIndex = 8
        Me.Label85.Text = "Timing (min)"
        '
        'nudExt_Min1
        '
        Me.nudExt_Min1.Location = New System.Drawing.Point(618, 26)
        Me.nudExt_Min1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExt_Min1.Name = "nudExt_Min1"
        Me.nudExt_Min1.Size = New System.Drawing.Size(55, 21)
        Me.nudExt_Min1.TabIndex = 9
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(5, 55)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(60, 17)
        Me.Label41.TabIndex = 10
        Me.Label41.Text = "Input 2"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(68, 55)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(75, 17)
        Me.Label42.TabIndex = 11
        Me.Label42.Text = "Functionality"
        '
        'cmbExt_Func2
        '
        Me.cmbExt_Func2.Items.AddRange(New Object() {"Disable", "Timer", "Alarm", "Light status"})
        Me.cmbExt_Func2.Location = New System.Drawing.Point(146, 52)
        Me.cmbExt_Func2.Name = "cmbExt_Func2"
        Me.cmbExt_Func2.Size = New System.Drawing.Size(100, 21)
        Me.cmbExt_Func2.TabIndex = 12
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(252, 55)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 17)
        Me.Label47.TabIndex = 13
        Me.Label47.Text = "State"
        '
        'cmbExt_State2
        '
        Me.cmbExt_State2.Items.AddRange(New Object() {"Disable", "Active high", "Active low"})
        Me.cmbExt_State2.Location = New System.Drawing.Point(295, 52)
        Me.cmbExt_State2.Name = "cmbExt_State2"
        Me.cmbExt_State2.Size = New System.Drawing.Size(95, 21)
        Me.cmbExt_State2.TabIndex = 14
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(395, 55)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 17)
        Me.Label46.TabIndex = 15
        Me.Label46.Text = "Timing (s)"
        '
        'nudExt_Temp2
        '
        Me.nudExt_Temp2.DecimalPlaces = 1
        Me.nudExt_Temp2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExt_Temp2.Location = New System.Drawing.Point(463, 52)
        Me.nudExt_Temp2.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.nudExt_Temp2.Name = "nudExt_Temp2"
        Me.nudExt_Temp2.Size = New System.Drawing.Size(70, 21)
        Me.nudExt_Temp2.TabIndex = 16
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(540, 55)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(75, 17)
        Me.Label86.TabIndex = 17
        Me.Label86.Text = "Timing (min)"
        '
        'nudExt_Min2
        '
        Me.nudExt_Min2.Location = New System.Drawing.Point(618, 52)
        Me.nudExt_Min2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExt_Min2.Name = "nudExt_Min2"
        Me.nudExt_Min2.Size = New System.Drawing.Size(55, 21)
        Me.nudExt_Min2.TabIndex = 18
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(5, 81)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(60, 17)
        Me.Label49.TabIndex = 19
        Me.Label49.Text = "Input 3"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(68, 81)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(75, 17)
        Me.Label48.TabIndex = 20
        Me.Label48.Text = "Functionality"
        '
        'cmbExt_Func3
        '
        Me.cmbExt_Func3.Items.AddRange(New Object() {"Disable", "Timer", "Alarm", "Light status"})
        Me.cmbExt_Func3.Location = New System.Drawing.Point(146, 78)
        Me.cmbExt_Func3.Name = "cmbExt_Func3"
        Me.cmbExt_Func3.Size = New System.Drawing.Size(100, 21)
        Me.cmbExt_Func3.TabIndex = 21
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(252, 81)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 17)
        Me.Label50.TabIndex = 22
        Me.Label50.Text = "State"
        '
        'cmbExt_State3
        '
        Me.cmbExt_State3.Items.AddRange(New Object() {"Disable", "Active high", "Active low"})
        Me.cmbExt_State3.Location = New System.Drawing.Point(295, 78)
        Me.cmbExt_State3.Name = "cmbExt_State3"
        Me.cmbExt_State3.Size = New System.Drawing.Size(95, 21)
        Me.cmbExt_State3.TabIndex = 23
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(395, 81)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(65, 17)
        Me.Label51.TabIndex = 24
        Me.Label51.Text = "Timing (s)"
        '
        'nudExt_Temp3
        '
        Me.nudExt_Temp3.DecimalPlaces = 1
        Me.nudExt_Temp3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExt_Temp3.Location = New System.Drawing.Point(463, 78)
        Me.nudExt_Temp3.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.nudExt_Temp3.Name = "nudExt_Temp3"
        Me.nudExt_Temp3.Size = New System.Drawing.Size(70, 21)
        Me.nudExt_Temp3.TabIndex = 25
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(540, 81)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(75, 17)
        Me.Label87.TabIndex = 26
        Me.Label87.Text = "Timing (min)"
        '
        'nudExt_Min3
        '
        Me.nudExt_Min3.Location = New System.Drawing.Point(618, 78)
        Me.nudExt_Min3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExt_Min3.Name = "nudExt_Min3"
        Me.nudExt_Min3.Size = New System.Drawing.Size(55, 21)
        Me.nudExt_Min3.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 17)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Input 4"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(68, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 17)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Functionality"
        '
        'cmbExt_Func4
        '
        Me.cmbExt_Func4.Items.AddRange(New Object() {"Disable", "Timer", "Alarm", "Light status"})
        Me.cmbExt_Func4.Location = New System.Drawing.Point(146, 104)
        Me.cmbExt_Func4.Name = "cmbExt_Func4"
        Me.cmbExt_Func4.Size = New System.Drawing.Size(100, 21)
        Me.cmbExt_Func4.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(252, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 17)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "State"
        '
        'cmbExt_State4
        '
        Me.cmbExt_State4.Items.AddRange(New Object() {"Disable", "Active high", "Active low"})
        Me.cmbExt_State4.Location = New System.Drawing.Point(295, 104)
        Me.cmbExt_State4.Name = "cmbExt_State4"
        Me.cmbExt_State4.Size = New System.Drawing.Size(95, 21)
        Me.cmbExt_State4.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(395, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Timing (s)"
        '
        'nudExt_Temp4
        '
        Me.nudExt_Temp4.DecimalPlaces = 1
        Me.nudExt_Temp4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExt_Temp4.Location = New System.Drawing.Point(463, 104)
        Me.nudExt_Temp4.Maximum = New Decimal(New Integer() {65535, 0, 0, 65536})
        Me.nudExt_Temp4.Name = "nudExt_Temp4"
        Me.nudExt_Temp4.Size = New System.Drawing.Size(70, 21)
        Me.nudExt_Temp4.TabIndex = 34
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(540, 107)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(75, 17)
        Me.Label88.TabIndex = 35
        Me.Label88.Text = "Timing (min)"
        '
        'nudExt_Min4
        '
        Me.nudExt_Min4.Location = New System.Drawing.Point(618, 104)
        Me.nudExt_Min4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExt_Min4.Name = "nudExt_Min4"
        Me.nudExt_Min4.Size = New System.Drawing.Size(55, 21)
        Me.nudExt_Min4.TabIndex = 36
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.Panel18)
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel17.Location = New System.Drawing.Point(10, 8)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel17.Size = New System.Drawing.Size(355, 135)
        Me.Panel17.TabIndex = 0
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.nudAn1_FactB)
        Me.Panel18.Controls.Add(Me.cmbAn1_FactB_Signo)
        Me.Panel18.Controls.Add(Me.Label59)
        Me.Panel18.Controls.Add(Me.nudAn1_FactA)
        Me.Panel18.Controls.Add(Me.Label8)
        Me.Panel18.Controls.Add(Me.nudAn1_vBatAl_OFF)
        Me.Panel18.Controls.Add(Me.Label28)
        Me.Panel18.Controls.Add(Me.nudAn1_vBatAl_ON)
        Me.Panel18.Controls.Add(Me.Label26)
        Me.Panel18.Controls.Add(Me.Label21)
        Me.Panel18.BackColor = System.Drawing.Color.White
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(1, 1)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(353, 133)
        Me.Panel18.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(5, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(200, 17)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Analog 1"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(5, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(130, 17)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Battery alarm ON (V)"
        '
        'nudAn1_vBatAl_ON
        '
        Me.nudAn1_vBatAl_ON.DecimalPlaces = 2
        Me.nudAn1_vBatAl_ON.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudAn1_vBatAl_ON.Location = New System.Drawing.Point(138, 26)
        Me.nudAn1_vBatAl_ON.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudAn1_vBatAl_ON.Name = "nudAn1_vBatAl_ON"
        Me.nudAn1_vBatAl_ON.Size = New System.Drawing.Size(90, 21)
        Me.nudAn1_vBatAl_ON.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(5, 55)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(130, 17)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Battery alarm OFF (V)"
        '
        'nudAn1_vBatAl_OFF
        '
        Me.nudAn1_vBatAl_OFF.DecimalPlaces = 2
        Me.nudAn1_vBatAl_OFF.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudAn1_vBatAl_OFF.Location = New System.Drawing.Point(138, 52)
        Me.nudAn1_vBatAl_OFF.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudAn1_vBatAl_OFF.Name = "nudAn1_vBatAl_OFF"
        Me.nudAn1_vBatAl_OFF.Size = New System.Drawing.Size(90, 21)
        Me.nudAn1_vBatAl_OFF.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(5, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 17)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Factor A"
        '
        'nudAn1_FactA
        '
        Me.nudAn1_FactA.DecimalPlaces = 2
        Me.nudAn1_FactA.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudAn1_FactA.Location = New System.Drawing.Point(138, 78)
        Me.nudAn1_FactA.Maximum = New Decimal(New Integer() {16777215, 0, 0, 131072})
        Me.nudAn1_FactA.Name = "nudAn1_FactA"
        Me.nudAn1_FactA.Size = New System.Drawing.Size(90, 21)
        Me.nudAn1_FactA.TabIndex = 6
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(5, 107)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(130, 17)
        Me.Label59.TabIndex = 7
        Me.Label59.Text = "Factor B"
        '
        'cmbAn1_FactB_Signo
        '
        Me.cmbAn1_FactB_Signo.Items.AddRange(New Object() {"+", "-"})
        Me.cmbAn1_FactB_Signo.Location = New System.Drawing.Point(138, 104)
        Me.cmbAn1_FactB_Signo.Name = "cmbAn1_FactB_Signo"
        Me.cmbAn1_FactB_Signo.Size = New System.Drawing.Size(40, 21)
        Me.cmbAn1_FactB_Signo.TabIndex = 8
        '
        'nudAn1_FactB
        '
        Me.nudAn1_FactB.DecimalPlaces = 2
        Me.nudAn1_FactB.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudAn1_FactB.Location = New System.Drawing.Point(184, 104)
        Me.nudAn1_FactB.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 131072})
        Me.nudAn1_FactB.Name = "nudAn1_FactB"
        Me.nudAn1_FactB.Size = New System.Drawing.Size(100, 20)
        Me.nudAn1_FactB.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(375, 8)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel5.Size = New System.Drawing.Size(355, 135)
        Me.Panel5.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.nudAn2_FactB)
        Me.Panel6.Controls.Add(Me.cmbAn2_FactB_Signo)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.nudAn2_FactA)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Controls.Add(Me.nudAn2_vBatAl_OFF)
        Me.Panel6.Controls.Add(Me.Label23)
        Me.Panel6.Controls.Add(Me.nudAn2_vBatAl_ON)
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(1, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(353, 133)
        Me.Panel6.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(5, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(200, 17)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Analog 2"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(5, 29)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(130, 17)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Battery alarm ON (V)"
        '
        'nudAn2_vBatAl_ON
        '
        Me.nudAn2_vBatAl_ON.DecimalPlaces = 2
        Me.nudAn2_vBatAl_ON.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudAn2_vBatAl_ON.Location = New System.Drawing.Point(138, 26)
        Me.nudAn2_vBatAl_ON.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudAn2_vBatAl_ON.Name = "nudAn2_vBatAl_ON"
        Me.nudAn2_vBatAl_ON.Size = New System.Drawing.Size(90, 21)
        Me.nudAn2_vBatAl_ON.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(5, 55)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(130, 17)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Battery alarm OFF (V)"
        '
        'nudAn2_vBatAl_OFF
        '
        Me.nudAn2_vBatAl_OFF.DecimalPlaces = 2
        Me.nudAn2_vBatAl_OFF.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudAn2_vBatAl_OFF.Location = New System.Drawing.Point(138, 52)
        Me.nudAn2_vBatAl_OFF.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudAn2_vBatAl_OFF.Name = "nudAn2_vBatAl_OFF"
        Me.nudAn2_vBatAl_OFF.Size = New System.Drawing.Size(90, 21)
        Me.nudAn2_vBatAl_OFF.TabIndex = 4
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(5, 81)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 17)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Factor A"
        '
        'nudAn2_FactA
        '
        Me.nudAn2_FactA.DecimalPlaces = 2
        Me.nudAn2_FactA.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudAn2_FactA.Location = New System.Drawing.Point(138, 78)
        Me.nudAn2_FactA.Maximum = New Decimal(New Integer() {16777215, 0, 0, 131072})
        Me.nudAn2_FactA.Name = "nudAn2_FactA"
        Me.nudAn2_FactA.Size = New System.Drawing.Size(90, 21)
        Me.nudAn2_FactA.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(5, 107)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(130, 17)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Factor B"
        '
        'cmbAn2_FactB_Signo
        '
        Me.cmbAn2_FactB_Signo.Items.AddRange(New Object() {"+", "-"})
        Me.cmbAn2_FactB_Signo.Location = New System.Drawing.Point(138, 104)
        Me.cmbAn2_FactB_Signo.Name = "cmbAn2_FactB_Signo"
        Me.cmbAn2_FactB_Signo.Size = New System.Drawing.Size(40, 21)
        Me.cmbAn2_FactB_Signo.TabIndex = 8
        '
        'nudAn2_FactB
        '
        Me.nudAn2_FactB.DecimalPlaces = 2
        Me.nudAn2_FactB.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudAn2_FactB.Location = New System.Drawing.Point(184, 104)
        Me.nudAn2_FactB.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 131072})
        Me.nudAn2_FactB.Name = "nudAn2_FactB"
        Me.nudAn2_FactB.Size = New System.Drawing.Size(100, 20)
        Me.nudAn2_FactB.TabIndex = 9
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel9.Location = New System.Drawing.Point(10, 155)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel9.Size = New System.Drawing.Size(355, 85)
        Me.Panel9.TabIndex = 2
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.nudPowerBatOFF)
        Me.Panel10.Controls.Add(Me.Label38)
        Me.Panel10.Controls.Add(Me.nudPowerBatON)
        Me.Panel10.Controls.Add(Me.Label37)
        Me.Panel10.Controls.Add(Me.Label52)
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(1, 1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(353, 83)
        Me.Panel10.TabIndex = 0
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(5, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(200, 17)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Power battery"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(5, 29)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(130, 17)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Battery alarm ON (V)"
        '
        'nudPowerBatON
        '
        Me.nudPowerBatON.DecimalPlaces = 2
        Me.nudPowerBatON.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudPowerBatON.Location = New System.Drawing.Point(138, 26)
        Me.nudPowerBatON.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudPowerBatON.Name = "nudPowerBatON"
        Me.nudPowerBatON.Size = New System.Drawing.Size(90, 21)
        Me.nudPowerBatON.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(5, 55)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(130, 17)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "Battery alarm OFF (V)"
        '
        'nudPowerBatOFF
        '
        Me.nudPowerBatOFF.DecimalPlaces = 2
        Me.nudPowerBatOFF.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudPowerBatOFF.Location = New System.Drawing.Point(138, 52)
        Me.nudPowerBatOFF.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudPowerBatOFF.Name = "nudPowerBatOFF"
        Me.nudPowerBatOFF.Size = New System.Drawing.Size(90, 21)
        Me.nudPowerBatOFF.TabIndex = 4
        '
        'pnlEB
        '
        Me.pnlEB.Controls.Add(Me.Panel16)
        Me.pnlEB.Location = New System.Drawing.Point(10, 8)
        Me.pnlEB.Name = "pnlEB"
        Me.pnlEB.Size = New System.Drawing.Size(370, 120)
        Me.pnlEB.TabIndex = 0
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Panel19)
        Me.Panel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel16.Location = New System.Drawing.Point(0, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel16.Size = New System.Drawing.Size(370, 120)
        Me.Panel16.TabIndex = 0
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.nudEB_KeepAlive)
        Me.Panel19.Controls.Add(Me.Label90)
        Me.Panel19.Controls.Add(Me.cmbEB_ResetOutput)
        Me.Panel19.Controls.Add(Me.Label68)
        Me.Panel19.Controls.Add(Me.cmbEB_Baudrate)
        Me.Panel19.Controls.Add(Me.Label69)
        Me.Panel19.Controls.Add(Me.cmbEB_TipoComm)
        Me.Panel19.Controls.Add(Me.Label72)
        Me.Panel19.Controls.Add(Me.lblEB_Channel)
        Me.Panel19.Controls.Add(Me.Label61)
        Me.Panel19.BackColor = System.Drawing.Color.White
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.Location = New System.Drawing.Point(1, 1)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(368, 118)
        Me.Panel19.TabIndex = 0
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(5, 4)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(200, 17)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "Base Station"
        '
        'lblEB_Channel
        '
        Me.lblEB_Channel.Location = New System.Drawing.Point(250, 4)
        Me.lblEB_Channel.Name = "lblEB_Channel"
        Me.lblEB_Channel.Size = New System.Drawing.Size(110, 17)
        Me.lblEB_Channel.TabIndex = 1
        Me.lblEB_Channel.Text = "Channel"
        Me.lblEB_Channel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(5, 27)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(80, 17)
        Me.Label72.TabIndex = 2
        Me.Label72.Text = "Comm. type"
        '
        'cmbEB_TipoComm
        '
        Me.cmbEB_TipoComm.Location = New System.Drawing.Point(88, 24)
        Me.cmbEB_TipoComm.Name = "cmbEB_TipoComm"
        Me.cmbEB_TipoComm.Size = New System.Drawing.Size(100, 21)
        Me.cmbEB_TipoComm.TabIndex = 3
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(5, 50)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(80, 17)
        Me.Label69.TabIndex = 4
        Me.Label69.Text = "Baudrate"
        '
        'cmbEB_Baudrate
        '
        Me.cmbEB_Baudrate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbEB_Baudrate.Location = New System.Drawing.Point(88, 47)
        Me.cmbEB_Baudrate.Name = "cmbEB_Baudrate"
        Me.cmbEB_Baudrate.Size = New System.Drawing.Size(100, 21)
        Me.cmbEB_Baudrate.TabIndex = 5
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(5, 73)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(80, 17)
        Me.Label68.TabIndex = 6
        Me.Label68.Text = "Reset output"
        '
        'cmbEB_ResetOutput
        '
        Me.cmbEB_ResetOutput.DropDownWidth = 130
        Me.cmbEB_ResetOutput.Location = New System.Drawing.Point(88, 70)
        Me.cmbEB_ResetOutput.Name = "cmbEB_ResetOutput"
        Me.cmbEB_ResetOutput.Size = New System.Drawing.Size(100, 21)
        Me.cmbEB_ResetOutput.TabIndex = 7
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(192, 27)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(95, 17)
        Me.Label90.TabIndex = 8
        Me.Label90.Text = "Keep alive"
        '
        'nudEB_KeepAlive
        '
        Me.nudEB_KeepAlive.DecimalPlaces = 1
        Me.nudEB_KeepAlive.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudEB_KeepAlive.Location = New System.Drawing.Point(290, 24)
        Me.nudEB_KeepAlive.Maximum = New Decimal(New Integer() {255, 0, 0, 65536})
        Me.nudEB_KeepAlive.Name = "nudEB_KeepAlive"
        Me.nudEB_KeepAlive.Size = New System.Drawing.Size(65, 21)
        Me.nudEB_KeepAlive.TabIndex = 9
        '
        'pnlOC
        '
        Me.pnlOC.Controls.Add(Me.Panel20)
        Me.pnlOC.Location = New System.Drawing.Point(10, 136)
        Me.pnlOC.Name = "pnlOC"
        Me.pnlOC.Size = New System.Drawing.Size(370, 120)
        Me.pnlOC.TabIndex = 1
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.Panel21)
        Me.Panel20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel20.Location = New System.Drawing.Point(0, 0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel20.Size = New System.Drawing.Size(370, 120)
        Me.Panel20.TabIndex = 0
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.nudOC_KeepAlive)
        Me.Panel21.Controls.Add(Me.Label89)
        Me.Panel21.Controls.Add(Me.cmbOC_ResetOutput)
        Me.Panel21.Controls.Add(Me.Label65)
        Me.Panel21.Controls.Add(Me.cmbOC_Baudrate)
        Me.Panel21.Controls.Add(Me.Label66)
        Me.Panel21.Controls.Add(Me.cmbOC_TipoComm)
        Me.Panel21.Controls.Add(Me.Label67)
        Me.Panel21.Controls.Add(Me.lblOC_Channel)
        Me.Panel21.Controls.Add(Me.Label73)
        Me.Panel21.BackColor = System.Drawing.Color.White
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(1, 1)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(368, 118)
        Me.Panel21.TabIndex = 0
        '
        'Label73
        '
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(5, 4)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(200, 17)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "Oceancom"
        '
        'lblOC_Channel
        '
        Me.lblOC_Channel.Location = New System.Drawing.Point(250, 4)
        Me.lblOC_Channel.Name = "lblOC_Channel"
        Me.lblOC_Channel.Size = New System.Drawing.Size(110, 17)
        Me.lblOC_Channel.TabIndex = 1
        Me.lblOC_Channel.Text = "Channel"
        Me.lblOC_Channel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(5, 27)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(80, 17)
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "Comm. type"
        '
        'cmbOC_TipoComm
        '
        Me.cmbOC_TipoComm.Location = New System.Drawing.Point(88, 24)
        Me.cmbOC_TipoComm.Name = "cmbOC_TipoComm"
        Me.cmbOC_TipoComm.Size = New System.Drawing.Size(100, 21)
        Me.cmbOC_TipoComm.TabIndex = 3
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(5, 50)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(80, 17)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = "Baudrate"
        '
        'cmbOC_Baudrate
        '
        Me.cmbOC_Baudrate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbOC_Baudrate.Location = New System.Drawing.Point(88, 47)
        Me.cmbOC_Baudrate.Name = "cmbOC_Baudrate"
        Me.cmbOC_Baudrate.Size = New System.Drawing.Size(100, 21)
        Me.cmbOC_Baudrate.TabIndex = 5
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(5, 73)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(80, 17)
        Me.Label65.TabIndex = 6
        Me.Label65.Text = "Reset output"
        '
        'cmbOC_ResetOutput
        '
        Me.cmbOC_ResetOutput.DropDownWidth = 130
        Me.cmbOC_ResetOutput.Location = New System.Drawing.Point(88, 70)
        Me.cmbOC_ResetOutput.Name = "cmbOC_ResetOutput"
        Me.cmbOC_ResetOutput.Size = New System.Drawing.Size(100, 21)
        Me.cmbOC_ResetOutput.TabIndex = 7
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(192, 27)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(95, 17)
        Me.Label89.TabIndex = 8
        Me.Label89.Text = "Keep alive"
        '
        'nudOC_KeepAlive
        '
        Me.nudOC_KeepAlive.DecimalPlaces = 1
        Me.nudOC_KeepAlive.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudOC_KeepAlive.Location = New System.Drawing.Point(290, 24)
        Me.nudOC_KeepAlive.Maximum = New Decimal(New Integer() {255, 0, 0, 65536})
        Me.nudOC_KeepAlive.Name = "nudOC_KeepAlive"
        Me.nudOC_KeepAlive.Size = New System.Drawing.Size(65, 21)
        Me.nudOC_KeepAlive.TabIndex = 9
        '
        'pnlEMA
        '
        Me.pnlEMA.Controls.Add(Me.Panel22)
        Me.pnlEMA.Location = New System.Drawing.Point(10, 264)
        Me.pnlEMA.Name = "pnlEMA"
        Me.pnlEMA.Size = New System.Drawing.Size(370, 120)
        Me.pnlEMA.TabIndex = 2
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.Panel23)
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel22.Location = New System.Drawing.Point(0, 0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel22.Size = New System.Drawing.Size(370, 120)
        Me.Panel22.TabIndex = 0
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.nudEMA_TimeOut)
        Me.Panel23.Controls.Add(Me.Label78)
        Me.Panel23.Controls.Add(Me.nudEMA_SampleInterval)
        Me.Panel23.Controls.Add(Me.Label79)
        Me.Panel23.Controls.Add(Me.nudEMA_RetardoIni)
        Me.Panel23.Controls.Add(Me.Label80)
        Me.Panel23.Controls.Add(Me.cmbEMA_WinDir)
        Me.Panel23.Controls.Add(Me.Label77)
        Me.Panel23.Controls.Add(Me.cmbEMA_ResetOutput)
        Me.Panel23.Controls.Add(Me.Label74)
        Me.Panel23.Controls.Add(Me.cmbEMA_Baudrate)
        Me.Panel23.Controls.Add(Me.Label75)
        Me.Panel23.Controls.Add(Me.cmbEMA_TipoComm)
        Me.Panel23.Controls.Add(Me.Label76)
        Me.Panel23.Controls.Add(Me.lblEMA_Channel)
        Me.Panel23.Controls.Add(Me.Label36)
        Me.Panel23.BackColor = System.Drawing.Color.White
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel23.Location = New System.Drawing.Point(1, 1)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(368, 118)
        Me.Panel23.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(5, 4)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(200, 17)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "EMA"
        '
        'lblEMA_Channel
        '
        Me.lblEMA_Channel.Location = New System.Drawing.Point(250, 4)
        Me.lblEMA_Channel.Name = "lblEMA_Channel"
        Me.lblEMA_Channel.Size = New System.Drawing.Size(110, 17)
        Me.lblEMA_Channel.TabIndex = 1
        Me.lblEMA_Channel.Text = "Channel"
        Me.lblEMA_Channel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(5, 27)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(80, 17)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "Comm. type"
        '
        'cmbEMA_TipoComm
        '
        Me.cmbEMA_TipoComm.Location = New System.Drawing.Point(88, 24)
        Me.cmbEMA_TipoComm.Name = "cmbEMA_TipoComm"
        Me.cmbEMA_TipoComm.Size = New System.Drawing.Size(100, 21)
        Me.cmbEMA_TipoComm.TabIndex = 3
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(5, 50)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(80, 17)
        Me.Label75.TabIndex = 4
        Me.Label75.Text = "Baudrate"
        '
        'cmbEMA_Baudrate
        '
        Me.cmbEMA_Baudrate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbEMA_Baudrate.Location = New System.Drawing.Point(88, 47)
        Me.cmbEMA_Baudrate.Name = "cmbEMA_Baudrate"
        Me.cmbEMA_Baudrate.Size = New System.Drawing.Size(100, 21)
        Me.cmbEMA_Baudrate.TabIndex = 5
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(5, 73)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(80, 17)
        Me.Label74.TabIndex = 6
        Me.Label74.Text = "Reset output"
        '
        'cmbEMA_ResetOutput
        '
        Me.cmbEMA_ResetOutput.DropDownWidth = 130
        Me.cmbEMA_ResetOutput.Location = New System.Drawing.Point(88, 70)
        Me.cmbEMA_ResetOutput.Name = "cmbEMA_ResetOutput"
        Me.cmbEMA_ResetOutput.Size = New System.Drawing.Size(100, 21)
        Me.cmbEMA_ResetOutput.TabIndex = 7
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(5, 96)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(80, 17)
        Me.Label77.TabIndex = 8
        Me.Label77.Text = "Wind dir"
        '
        'cmbEMA_WinDir
        '
        Me.cmbEMA_WinDir.Items.AddRange(New Object() {"True north", "Magnetic north"})
        Me.cmbEMA_WinDir.Location = New System.Drawing.Point(88, 93)
        Me.cmbEMA_WinDir.Name = "cmbEMA_WinDir"
        Me.cmbEMA_WinDir.Size = New System.Drawing.Size(100, 21)
        Me.cmbEMA_WinDir.TabIndex = 9
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(192, 27)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(105, 17)
        Me.Label80.TabIndex = 10
        Me.Label80.Text = "Initial delay"
        '
        'nudEMA_RetardoIni
        '
        Me.nudEMA_RetardoIni.Location = New System.Drawing.Point(300, 24)
        Me.nudEMA_RetardoIni.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudEMA_RetardoIni.Name = "nudEMA_RetardoIni"
        Me.nudEMA_RetardoIni.Size = New System.Drawing.Size(55, 21)
        Me.nudEMA_RetardoIni.TabIndex = 11
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(192, 50)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(105, 17)
        Me.Label79.TabIndex = 12
        Me.Label79.Text = "Sample interval"
        '
        'nudEMA_SampleInterval
        '
        Me.nudEMA_SampleInterval.Location = New System.Drawing.Point(300, 47)
        Me.nudEMA_SampleInterval.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudEMA_SampleInterval.Name = "nudEMA_SampleInterval"
        Me.nudEMA_SampleInterval.Size = New System.Drawing.Size(55, 21)
        Me.nudEMA_SampleInterval.TabIndex = 13
        Me.nudEMA_SampleInterval.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(192, 73)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(105, 17)
        Me.Label78.TabIndex = 14
        Me.Label78.Text = "Valid data timeout"
        '
        'nudEMA_TimeOut
        '
        Me.nudEMA_TimeOut.Location = New System.Drawing.Point(300, 70)
        Me.nudEMA_TimeOut.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudEMA_TimeOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEMA_TimeOut.Name = "nudEMA_TimeOut"
        Me.nudEMA_TimeOut.Size = New System.Drawing.Size(55, 21)
        Me.nudEMA_TimeOut.TabIndex = 15
        Me.nudEMA_TimeOut.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.pnlFormOut)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "StationCoast"
        CType(Me.nudEMA_TimeOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEMA_SampleInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEMA_RetardoIni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOC_KeepAlive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEB_KeepAlive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPowerBatOFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPowerBatON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAn2_FactB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAn2_FactA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAn2_vBatAl_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAn2_vBatAl_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAn1_FactB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAn1_FactA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAn1_vBatAl_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAn1_vBatAl_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExt_Min4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExt_Temp4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExt_Min3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExt_Temp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExt_Min2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExt_Temp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExt_Min1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExt_Temp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtOut_Temp4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtOut_Temp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtOut_Temp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtOut_Temp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLonB_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLonB_grados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLatB_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLatB_grados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLonA_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLonA_grados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLatA_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLatA_grados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPuertoClienteIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogoTELSAREX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.pnlEMA.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.pnlOC.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.pnlEB.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlMsg12.ResumeLayout(False)
        Me.pnlMsg21.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.pnlWarning.ResumeLayout(False)
        Me.pnlIP.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlCOM.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlTitulo.ResumeLayout(False)
        Me.pnlFormIn.ResumeLayout(False)
        Me.pnlFormOut.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlFormOut As Panel
    Friend WithEvents pnlFormIn As Panel
    Friend WithEvents Label71 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents cmbCanal2 As ComboBox
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents nudExt_Temp1 As NumericUpDown
    Friend WithEvents Label40 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents cmbExt_Func1 As ComboBox
    Friend WithEvents cmbExt_State1 As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents cmbExt_Func2 As ComboBox
    Friend WithEvents cmbExt_State2 As ComboBox
    Friend WithEvents nudExt_Temp2 As NumericUpDown
    Friend WithEvents Label49 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents cmbExt_Func3 As ComboBox
    Friend WithEvents cmbExt_State3 As ComboBox
    Friend WithEvents nudExt_Temp3 As NumericUpDown
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents btnBorrarMemo As Button
    Friend WithEvents Label52 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Label21 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents nudPowerBatOFF As NumericUpDown
    Friend WithEvents Label38 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents nudPowerBatON As NumericUpDown
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents lblInfoModoTest As Label
    Friend WithEvents picLogoTELSAREX As PictureBox
    Friend WithEvents lblIntento As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pnlCOM As Panel
    Friend WithEvents lnkRefrescarCOM As LinkLabel
    Friend WithEvents cmbListaPuertos As ComboBox
    Friend WithEvents lblVersion As Label
    Friend WithEvents btnEscribirFichero As Button
    Friend WithEvents btnLeerDispositivo As Button
End Class
