Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.cmbComPort = New System.Windows.Forms.ComboBox()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.btnConfiguraCOM = New System.Windows.Forms.Button()
        Me.LblFreq2 = New System.Windows.Forms.Label()
        Me.LblComBaud = New System.Windows.Forms.Label()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.BtTitolo11 = New System.Windows.Forms.Button()
        Me.CmbRadio = New System.Windows.Forms.ComboBox()
        Me.ChkOnTop = New System.Windows.Forms.CheckBox()
        Me.CmbMode = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtTitolo12 = New System.Windows.Forms.Button()
        Me.BtTitolo13 = New System.Windows.Forms.Button()
        Me.BtTitolo14 = New System.Windows.Forms.Button()
        Me.BtTitolo15 = New System.Windows.Forms.Button()
        Me.BtTitolo16 = New System.Windows.Forms.Button()
        Me.BtTitolo18 = New System.Windows.Forms.Button()
        Me.BtTitolo19 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.BtTitolo17 = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnForward = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnZoomIn = New System.Windows.Forms.Button()
        Me.btnZoomOut = New System.Windows.Forms.Button()
        Me.BtTitolo1 = New System.Windows.Forms.Button()
        Me.BtTitolo2 = New System.Windows.Forms.Button()
        Me.BtTitolo3 = New System.Windows.Forms.Button()
        Me.BtTitolo4 = New System.Windows.Forms.Button()
        Me.BtTitolo5 = New System.Windows.Forms.Button()
        Me.BtTitolo6 = New System.Windows.Forms.Button()
        Me.BtTitolo7 = New System.Windows.Forms.Button()
        Me.BtTitolo8 = New System.Windows.Forms.Button()
        Me.BtTitolo9 = New System.Windows.Forms.Button()
        Me.BtTitolo10 = New System.Windows.Forms.Button()
        Me.ChkResize = New System.Windows.Forms.CheckBox()
        Me.btnTranslate = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MENUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wlog2000LogbookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTdxCATSplitterWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.HomePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FAQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckUPDATEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.BANDWEBLINKUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EDITModeIniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RESETModeIniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RESETModeIniToDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EDITWEBLINKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RESETWEBLINKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RESETWEBLINKToDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FORCERESTARTAPPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RESTARTAPPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BACKUPRESTOREToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.BACKUPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.RESTOREToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.DELETEOLDConfigOrCacheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.DELETEOLDCONFIGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.DELETEWEBCACHEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.REGISTERToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.WEBLINKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbComPort
        '
        Me.cmbComPort.BackColor = System.Drawing.Color.White
        Me.cmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbComPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbComPort.ForeColor = System.Drawing.Color.Black
        Me.cmbComPort.FormattingEnabled = True
        Me.cmbComPort.Location = New System.Drawing.Point(63, 28)
        Me.cmbComPort.Name = "cmbComPort"
        Me.cmbComPort.Size = New System.Drawing.Size(72, 23)
        Me.cmbComPort.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbComPort, "Select radio CAT COM port")
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.BackColor = System.Drawing.Color.White
        Me.cmbBaudRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBaudRate.ForeColor = System.Drawing.Color.Black
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(136, 28)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(74, 23)
        Me.cmbBaudRate.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbBaudRate, "Select radio CAT BaudRate")
        '
        'btnConfiguraCOM
        '
        Me.btnConfiguraCOM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnConfiguraCOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfiguraCOM.ForeColor = System.Drawing.Color.Black
        Me.btnConfiguraCOM.Location = New System.Drawing.Point(1, 28)
        Me.btnConfiguraCOM.Name = "btnConfiguraCOM"
        Me.btnConfiguraCOM.Size = New System.Drawing.Size(61, 25)
        Me.btnConfiguraCOM.TabIndex = 2
        Me.btnConfiguraCOM.Text = "OPEN"
        Me.ToolTip1.SetToolTip(Me.btnConfiguraCOM, "SAVE and OPEN/START/RESTART radio COM port (NO EFFECT with OMNIRIG)")
        Me.btnConfiguraCOM.UseVisualStyleBackColor = False
        '
        'LblFreq2
        '
        Me.LblFreq2.AutoSize = True
        Me.LblFreq2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblFreq2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFreq2.ForeColor = System.Drawing.Color.Red
        Me.LblFreq2.Location = New System.Drawing.Point(327, 2)
        Me.LblFreq2.Name = "LblFreq2"
        Me.LblFreq2.Size = New System.Drawing.Size(190, 20)
        Me.LblFreq2.TabIndex = 3
        Me.LblFreq2.Text = "Last clicked freq: ----"
        Me.ToolTip1.SetToolTip(Me.LblFreq2, "Frequency and MODE: if necessary, customize MODE in the mode.ini file!")
        '
        'LblComBaud
        '
        Me.LblComBaud.AutoSize = True
        Me.LblComBaud.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblComBaud.ForeColor = System.Drawing.Color.Red
        Me.LblComBaud.Location = New System.Drawing.Point(211, 32)
        Me.LblComBaud.Name = "LblComBaud"
        Me.LblComBaud.Size = New System.Drawing.Size(114, 15)
        Me.LblComBaud.TabIndex = 5
        Me.LblComBaud.Text = "COM100/115200"
        Me.LblComBaud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LblComBaud, "COM port selection configuration: all 8/n/1")
        '
        'BtTitolo11
        '
        Me.BtTitolo11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo11.Location = New System.Drawing.Point(1, 55)
        Me.BtTitolo11.Name = "BtTitolo11"
        Me.BtTitolo11.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo11.TabIndex = 8
        Me.BtTitolo11.Text = "DXSum"
        Me.ToolTip1.SetToolTip(Me.BtTitolo11, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo11.UseVisualStyleBackColor = True
        '
        'CmbRadio
        '
        Me.CmbRadio.BackColor = System.Drawing.Color.White
        Me.CmbRadio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbRadio.ForeColor = System.Drawing.Color.Black
        Me.CmbRadio.FormattingEnabled = True
        Me.CmbRadio.Items.AddRange(New Object() {"YAESU 8chr", "YAESU 9chr", "ELECRAFT", "KENWOOD", "SDR", "OMNIRIG1", "OMNIRIG2"})
        Me.CmbRadio.Location = New System.Drawing.Point(327, 28)
        Me.CmbRadio.Name = "CmbRadio"
        Me.CmbRadio.Size = New System.Drawing.Size(104, 23)
        Me.CmbRadio.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.CmbRadio, "Select CAT transceiver protocol")
        '
        'ChkOnTop
        '
        Me.ChkOnTop.AutoSize = True
        Me.ChkOnTop.BackColor = System.Drawing.Color.Black
        Me.ChkOnTop.ForeColor = System.Drawing.Color.White
        Me.ChkOnTop.Location = New System.Drawing.Point(518, 32)
        Me.ChkOnTop.Name = "ChkOnTop"
        Me.ChkOnTop.Size = New System.Drawing.Size(59, 17)
        Me.ChkOnTop.TabIndex = 10
        Me.ChkOnTop.Text = "OnTop"
        Me.ToolTip1.SetToolTip(Me.ChkOnTop, "Window forced always on top!")
        Me.ChkOnTop.UseVisualStyleBackColor = False
        '
        'CmbMode
        '
        Me.CmbMode.BackColor = System.Drawing.Color.White
        Me.CmbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMode.ForeColor = System.Drawing.Color.Black
        Me.CmbMode.FormattingEnabled = True
        Me.CmbMode.Items.AddRange(New Object() {"NONE", "AUTO", "USB", "LSB", "DATA-U", "DATA-L", "RTTY-L", "RTTY-U", "PSK", "CW-U", "CW-L", "AM", "FM"})
        Me.CmbMode.Location = New System.Drawing.Point(434, 28)
        Me.CmbMode.Name = "CmbMode"
        Me.CmbMode.Size = New System.Drawing.Size(78, 23)
        Me.CmbMode.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.CmbMode, "Select AUTO MODE or SELECT one and FORCE this choice: if necessary customize MODE" &
        " in the mode.ini file!")
        '
        'BtTitolo12
        '
        Me.BtTitolo12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo12.Location = New System.Drawing.Point(73, 55)
        Me.BtTitolo12.Name = "BtTitolo12"
        Me.BtTitolo12.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo12.TabIndex = 14
        Me.BtTitolo12.Text = "DxFun"
        Me.ToolTip1.SetToolTip(Me.BtTitolo12, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo12.UseVisualStyleBackColor = True
        '
        'BtTitolo13
        '
        Me.BtTitolo13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo13.Location = New System.Drawing.Point(145, 55)
        Me.BtTitolo13.Name = "BtTitolo13"
        Me.BtTitolo13.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo13.TabIndex = 15
        Me.BtTitolo13.Text = "DxWatch"
        Me.ToolTip1.SetToolTip(Me.BtTitolo13, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo13.UseVisualStyleBackColor = True
        '
        'BtTitolo14
        '
        Me.BtTitolo14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BtTitolo14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo14.ForeColor = System.Drawing.Color.Green
        Me.BtTitolo14.Location = New System.Drawing.Point(217, 55)
        Me.BtTitolo14.Name = "BtTitolo14"
        Me.BtTitolo14.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo14.TabIndex = 16
        Me.BtTitolo14.Text = "PskRept"
        Me.ToolTip1.SetToolTip(Me.BtTitolo14, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo14.UseVisualStyleBackColor = False
        '
        'BtTitolo15
        '
        Me.BtTitolo15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtTitolo15.Location = New System.Drawing.Point(289, 55)
        Me.BtTitolo15.Name = "BtTitolo15"
        Me.BtTitolo15.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo15.TabIndex = 17
        Me.BtTitolo15.Text = "QRZ"
        Me.ToolTip1.SetToolTip(Me.BtTitolo15, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo15.UseVisualStyleBackColor = True
        '
        'BtTitolo16
        '
        Me.BtTitolo16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtTitolo16.Location = New System.Drawing.Point(361, 55)
        Me.BtTitolo16.Name = "BtTitolo16"
        Me.BtTitolo16.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo16.TabIndex = 18
        Me.BtTitolo16.Text = "425News"
        Me.ToolTip1.SetToolTip(Me.BtTitolo16, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo16.UseVisualStyleBackColor = True
        '
        'BtTitolo18
        '
        Me.BtTitolo18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo18.ForeColor = System.Drawing.Color.Black
        Me.BtTitolo18.Location = New System.Drawing.Point(505, 55)
        Me.BtTitolo18.Name = "BtTitolo18"
        Me.BtTitolo18.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo18.TabIndex = 19
        Me.BtTitolo18.Text = "ClubLog"
        Me.ToolTip1.SetToolTip(Me.BtTitolo18, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo18.UseVisualStyleBackColor = True
        '
        'BtTitolo19
        '
        Me.BtTitolo19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo19.ForeColor = System.Drawing.Color.Black
        Me.BtTitolo19.Location = New System.Drawing.Point(577, 55)
        Me.BtTitolo19.Name = "BtTitolo19"
        Me.BtTitolo19.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo19.TabIndex = 20
        Me.BtTitolo19.Text = "LiveStrm"
        Me.ToolTip1.SetToolTip(Me.BtTitolo19, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo19.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Black
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.White
        Me.CheckBox1.Location = New System.Drawing.Point(742, 30)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(126, 19)
        Me.CheckBox1.TabIndex = 22
        Me.CheckBox1.Text = "Force links http://..."
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "If not writed, force http:// instead https:// on search...")
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'btnGo
        '
        Me.btnGo.BackColor = System.Drawing.Color.Aqua
        Me.btnGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGo.Location = New System.Drawing.Point(175, 81)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(41, 23)
        Me.btnGo.TabIndex = 26
        Me.btnGo.Text = "GO"
        Me.ToolTip1.SetToolTip(Me.btnGo, "Go to write web link!")
        Me.btnGo.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(974, 27)
        Me.TextBox2.MaxLength = 2
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(35, 22)
        Me.TextBox2.TabIndex = 28
        Me.TextBox2.Text = "FF"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox2, "ICOM HEX ## REF without ""$"" from 00 to FF")
        Me.TextBox2.Visible = False
        '
        'BtTitolo17
        '
        Me.BtTitolo17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtTitolo17.Location = New System.Drawing.Point(433, 55)
        Me.BtTitolo17.Name = "BtTitolo17"
        Me.BtTitolo17.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo17.TabIndex = 31
        Me.BtTitolo17.Text = "DxWorld"
        Me.ToolTip1.SetToolTip(Me.BtTitolo17, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo17.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.Aqua
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(1, 81)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(33, 23)
        Me.btnBack.TabIndex = 32
        Me.btnBack.Text = "<"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Click to NAVIGATE GO BACK to the previous page...")
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnForward
        '
        Me.btnForward.BackColor = System.Drawing.Color.Aqua
        Me.btnForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnForward.Location = New System.Drawing.Point(36, 81)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(33, 23)
        Me.btnForward.TabIndex = 33
        Me.btnForward.Text = ">"
        Me.ToolTip1.SetToolTip(Me.btnForward, "Click to NAVIGATE GO FORWARD to the previous page...")
        Me.btnForward.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Aqua
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(616, 81)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(33, 23)
        Me.btnClear.TabIndex = 36
        Me.btnClear.Text = "X"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Delete navigate box!")
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.Aqua
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(71, 81)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(33, 23)
        Me.btnRefresh.TabIndex = 37
        Me.btnRefresh.Text = "🔄"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Click to REFRESH WEB PAGE...")
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'btnZoomIn
        '
        Me.btnZoomIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZoomIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZoomIn.Location = New System.Drawing.Point(106, 81)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(33, 23)
        Me.btnZoomIn.TabIndex = 38
        Me.btnZoomIn.Text = "+"
        Me.ToolTip1.SetToolTip(Me.btnZoomIn, "Zoom IN")
        Me.btnZoomIn.UseVisualStyleBackColor = False
        '
        'btnZoomOut
        '
        Me.btnZoomOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZoomOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZoomOut.Location = New System.Drawing.Point(141, 81)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(33, 23)
        Me.btnZoomOut.TabIndex = 39
        Me.btnZoomOut.Text = "-"
        Me.ToolTip1.SetToolTip(Me.btnZoomOut, "Zoom OUT")
        Me.btnZoomOut.UseVisualStyleBackColor = False
        '
        'BtTitolo1
        '
        Me.BtTitolo1.BackColor = System.Drawing.Color.Transparent
        Me.BtTitolo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo1.Location = New System.Drawing.Point(649, 55)
        Me.BtTitolo1.Name = "BtTitolo1"
        Me.BtTitolo1.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo1.TabIndex = 40
        Me.BtTitolo1.Text = "DEMO1"
        Me.ToolTip1.SetToolTip(Me.BtTitolo1, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo1.UseVisualStyleBackColor = False
        '
        'BtTitolo2
        '
        Me.BtTitolo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo2.Location = New System.Drawing.Point(721, 55)
        Me.BtTitolo2.Name = "BtTitolo2"
        Me.BtTitolo2.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo2.TabIndex = 41
        Me.BtTitolo2.Text = "DEMO2"
        Me.ToolTip1.SetToolTip(Me.BtTitolo2, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo2.UseVisualStyleBackColor = True
        '
        'BtTitolo3
        '
        Me.BtTitolo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo3.Location = New System.Drawing.Point(793, 55)
        Me.BtTitolo3.Name = "BtTitolo3"
        Me.BtTitolo3.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo3.TabIndex = 42
        Me.BtTitolo3.Text = "DEMO3"
        Me.ToolTip1.SetToolTip(Me.BtTitolo3, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo3.UseVisualStyleBackColor = True
        '
        'BtTitolo4
        '
        Me.BtTitolo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo4.Location = New System.Drawing.Point(865, 55)
        Me.BtTitolo4.Name = "BtTitolo4"
        Me.BtTitolo4.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo4.TabIndex = 43
        Me.BtTitolo4.Text = "DEMO4"
        Me.ToolTip1.SetToolTip(Me.BtTitolo4, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo4.UseVisualStyleBackColor = True
        '
        'BtTitolo5
        '
        Me.BtTitolo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo5.Location = New System.Drawing.Point(937, 55)
        Me.BtTitolo5.Name = "BtTitolo5"
        Me.BtTitolo5.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo5.TabIndex = 44
        Me.BtTitolo5.Text = "DEMO5"
        Me.ToolTip1.SetToolTip(Me.BtTitolo5, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo5.UseVisualStyleBackColor = True
        '
        'BtTitolo6
        '
        Me.BtTitolo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo6.Location = New System.Drawing.Point(649, 81)
        Me.BtTitolo6.Name = "BtTitolo6"
        Me.BtTitolo6.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo6.TabIndex = 45
        Me.BtTitolo6.Text = "DEMO6"
        Me.ToolTip1.SetToolTip(Me.BtTitolo6, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo6.UseVisualStyleBackColor = True
        '
        'BtTitolo7
        '
        Me.BtTitolo7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo7.Location = New System.Drawing.Point(721, 81)
        Me.BtTitolo7.Name = "BtTitolo7"
        Me.BtTitolo7.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo7.TabIndex = 46
        Me.BtTitolo7.Text = "DEMO7"
        Me.ToolTip1.SetToolTip(Me.BtTitolo7, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo7.UseVisualStyleBackColor = True
        '
        'BtTitolo8
        '
        Me.BtTitolo8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo8.Location = New System.Drawing.Point(793, 81)
        Me.BtTitolo8.Name = "BtTitolo8"
        Me.BtTitolo8.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo8.TabIndex = 47
        Me.BtTitolo8.Text = "DEMO8"
        Me.ToolTip1.SetToolTip(Me.BtTitolo8, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo8.UseVisualStyleBackColor = True
        '
        'BtTitolo9
        '
        Me.BtTitolo9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo9.Location = New System.Drawing.Point(865, 81)
        Me.BtTitolo9.Name = "BtTitolo9"
        Me.BtTitolo9.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo9.TabIndex = 48
        Me.BtTitolo9.Text = "DEMO9"
        Me.ToolTip1.SetToolTip(Me.BtTitolo9, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo9.UseVisualStyleBackColor = True
        '
        'BtTitolo10
        '
        Me.BtTitolo10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTitolo10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtTitolo10.Location = New System.Drawing.Point(937, 81)
        Me.BtTitolo10.Name = "BtTitolo10"
        Me.BtTitolo10.Size = New System.Drawing.Size(72, 23)
        Me.BtTitolo10.TabIndex = 49
        Me.BtTitolo10.Text = "DEMO10"
        Me.ToolTip1.SetToolTip(Me.BtTitolo10, "DINAMIC BUTTON: right-click to set the title and link for this button! (If empty " &
        "it goes to default...)")
        Me.BtTitolo10.UseVisualStyleBackColor = True
        '
        'ChkResize
        '
        Me.ChkResize.AutoSize = True
        Me.ChkResize.BackColor = System.Drawing.Color.Black
        Me.ChkResize.ForeColor = System.Drawing.Color.White
        Me.ChkResize.Location = New System.Drawing.Point(586, 32)
        Me.ChkResize.Name = "ChkResize"
        Me.ChkResize.Size = New System.Drawing.Size(143, 17)
        Me.ChkResize.TabIndex = 50
        Me.ChkResize.Text = "Enable window RESIZE!"
        Me.ToolTip1.SetToolTip(Me.ChkResize, "Check to auto-resize the command window to fit the width.")
        Me.ChkResize.UseVisualStyleBackColor = False
        '
        'btnTranslate
        '
        Me.btnTranslate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTranslate.Location = New System.Drawing.Point(874, 29)
        Me.btnTranslate.Name = "btnTranslate"
        Me.btnTranslate.Size = New System.Drawing.Size(94, 23)
        Me.btnTranslate.TabIndex = 51
        Me.btnTranslate.Text = "TRANSLATE"
        Me.ToolTip1.SetToolTip(Me.btnTranslate, "Translate with Google to Windows language...")
        Me.btnTranslate.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(1105, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "CAT: "
        Me.ToolTip1.SetToolTip(Me.Label2, "Info for CAT/OMNIRIG COMMAND!")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(1, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(763, 25)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "AUTO-CHECKING FOR UPDATES ON WEB SERVER... PLEASE WAIT..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 600000
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MENUToolStripMenuItem, Me.WEBLINKToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1226, 24)
        Me.MenuStrip1.TabIndex = 24
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MENUToolStripMenuItem
        '
        Me.MENUToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Wlog2000LogbookToolStripMenuItem, Me.FTdxCATSplitterWebToolStripMenuItem, Me.ToolStripSeparator6, Me.HomePageToolStripMenuItem, Me.FAQToolStripMenuItem, Me.HistoryToolStripMenuItem, Me.ToolStripSeparator2, Me.CheckUPDATEToolStripMenuItem, Me.ToolStripSeparator16, Me.BANDWEBLINKUpdateToolStripMenuItem, Me.ToolStripSeparator3, Me.EDITModeIniToolStripMenuItem, Me.RESETModeIniToolStripMenuItem, Me.ToolStripSeparator4, Me.EDITWEBLINKToolStripMenuItem, Me.RESETWEBLINKToolStripMenuItem, Me.ToolStripSeparator1, Me.FORCERESTARTAPPToolStripMenuItem, Me.ToolStripSeparator7, Me.BACKUPRESTOREToolStripMenuItem, Me.ToolStripSeparator10, Me.DELETEOLDConfigOrCacheToolStripMenuItem, Me.ToolStripSeparator8, Me.REGISTERToolStripMenuItem, Me.ToolStripSeparator5})
        Me.MENUToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MENUToolStripMenuItem.Name = "MENUToolStripMenuItem"
        Me.MENUToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.MENUToolStripMenuItem.Text = "MENU"
        Me.MENUToolStripMenuItem.ToolTipText = "MAIN MENU"
        '
        'Wlog2000LogbookToolStripMenuItem
        '
        Me.Wlog2000LogbookToolStripMenuItem.Name = "Wlog2000LogbookToolStripMenuItem"
        Me.Wlog2000LogbookToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.Wlog2000LogbookToolStripMenuItem.Text = "Wlog2000 Logbook"
        Me.Wlog2000LogbookToolStripMenuItem.ToolTipText = "Wlog2000 LogBook Home Page"
        '
        'FTdxCATSplitterWebToolStripMenuItem
        '
        Me.FTdxCATSplitterWebToolStripMenuItem.Name = "FTdxCATSplitterWebToolStripMenuItem"
        Me.FTdxCATSplitterWebToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.FTdxCATSplitterWebToolStripMenuItem.Text = "FTdxCAT&&Splitter Web"
        Me.FTdxCATSplitterWebToolStripMenuItem.ToolTipText = "The FTdxCAT&Splitter Home web page!"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(315, 6)
        '
        'HomePageToolStripMenuItem
        '
        Me.HomePageToolStripMenuItem.Name = "HomePageToolStripMenuItem"
        Me.HomePageToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.HomePageToolStripMenuItem.Text = "DxClusterClick Home Page"
        Me.HomePageToolStripMenuItem.ToolTipText = "All info about this APP."
        '
        'FAQToolStripMenuItem
        '
        Me.FAQToolStripMenuItem.Name = "FAQToolStripMenuItem"
        Me.FAQToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.FAQToolStripMenuItem.Text = "DxClusterClick F.A.Q"
        Me.FAQToolStripMenuItem.ToolTipText = "Read the FAQ = Frequently Asked Questions"
        '
        'HistoryToolStripMenuItem
        '
        Me.HistoryToolStripMenuItem.Name = "HistoryToolStripMenuItem"
        Me.HistoryToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.HistoryToolStripMenuItem.Text = "DxClusterClick History"
        Me.HistoryToolStripMenuItem.ToolTipText = "Read the latest and upcoming news!"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(315, 6)
        '
        'CheckUPDATEToolStripMenuItem
        '
        Me.CheckUPDATEToolStripMenuItem.Name = "CheckUPDATEToolStripMenuItem"
        Me.CheckUPDATEToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.CheckUPDATEToolStripMenuItem.Text = "Check for DxClusterClick UPDATE"
        Me.CheckUPDATEToolStripMenuItem.ToolTipText = "Click to check if the program is up to date."
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(315, 6)
        '
        'BANDWEBLINKUpdateToolStripMenuItem
        '
        Me.BANDWEBLINKUpdateToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.BANDWEBLINKUpdateToolStripMenuItem.Name = "BANDWEBLINKUpdateToolStripMenuItem"
        Me.BANDWEBLINKUpdateToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.BANDWEBLINKUpdateToolStripMenuItem.Text = "BAND/WEBLINK menu online UPDATE"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(315, 6)
        '
        'EDITModeIniToolStripMenuItem
        '
        Me.EDITModeIniToolStripMenuItem.Name = "EDITModeIniToolStripMenuItem"
        Me.EDITModeIniToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.EDITModeIniToolStripMenuItem.Text = "EDIT <mode.ini> file"
        Me.EDITModeIniToolStripMenuItem.ToolTipText = "This is the MODE to FREQUENCY configuration file!"
        '
        'RESETModeIniToolStripMenuItem
        '
        Me.RESETModeIniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RESETModeIniToDefaultToolStripMenuItem})
        Me.RESETModeIniToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.RESETModeIniToolStripMenuItem.Name = "RESETModeIniToolStripMenuItem"
        Me.RESETModeIniToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.RESETModeIniToolStripMenuItem.Text = "RESET <mode.ini>"
        Me.RESETModeIniToolStripMenuItem.ToolTipText = "Reset the MODE.INI file to DEFAULT!"
        '
        'RESETModeIniToDefaultToolStripMenuItem
        '
        Me.RESETModeIniToDefaultToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.RESETModeIniToDefaultToolStripMenuItem.Name = "RESETModeIniToDefaultToolStripMenuItem"
        Me.RESETModeIniToDefaultToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.RESETModeIniToDefaultToolStripMenuItem.Text = "> RESET to default"
        Me.RESETModeIniToDefaultToolStripMenuItem.ToolTipText = "Reset the MODE.INI file to DEFAULT!"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(315, 6)
        '
        'EDITWEBLINKToolStripMenuItem
        '
        Me.EDITWEBLINKToolStripMenuItem.Name = "EDITWEBLINKToolStripMenuItem"
        Me.EDITWEBLINKToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.EDITWEBLINKToolStripMenuItem.Text = "EDIT <WEBLINK> menu"
        Me.EDITWEBLINKToolStripMenuItem.ToolTipText = "This is the MENU WEB LINK configuration file!"
        '
        'RESETWEBLINKToolStripMenuItem
        '
        Me.RESETWEBLINKToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RESETWEBLINKToDefaultToolStripMenuItem})
        Me.RESETWEBLINKToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.RESETWEBLINKToolStripMenuItem.Name = "RESETWEBLINKToolStripMenuItem"
        Me.RESETWEBLINKToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.RESETWEBLINKToolStripMenuItem.Text = "RESET <WEBLINK>"
        Me.RESETWEBLINKToolStripMenuItem.ToolTipText = "RESET the DxClusterCLick_Web.ini FILE to DEFAULT!"
        '
        'RESETWEBLINKToDefaultToolStripMenuItem
        '
        Me.RESETWEBLINKToDefaultToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.RESETWEBLINKToDefaultToolStripMenuItem.Name = "RESETWEBLINKToDefaultToolStripMenuItem"
        Me.RESETWEBLINKToDefaultToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.RESETWEBLINKToDefaultToolStripMenuItem.Text = "> RESET to default"
        Me.RESETWEBLINKToDefaultToolStripMenuItem.ToolTipText = "RESET the DxClusterCLick_Web.ini FILE to DEFAULT!"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(315, 6)
        '
        'FORCERESTARTAPPToolStripMenuItem
        '
        Me.FORCERESTARTAPPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RESTARTAPPToolStripMenuItem})
        Me.FORCERESTARTAPPToolStripMenuItem.Name = "FORCERESTARTAPPToolStripMenuItem"
        Me.FORCERESTARTAPPToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.FORCERESTARTAPPToolStripMenuItem.Text = "FORCE RESTART APP"
        Me.FORCERESTARTAPPToolStripMenuItem.ToolTipText = "Force RESTART the APP!"
        '
        'RESTARTAPPToolStripMenuItem
        '
        Me.RESTARTAPPToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.RESTARTAPPToolStripMenuItem.Name = "RESTARTAPPToolStripMenuItem"
        Me.RESTARTAPPToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.RESTARTAPPToolStripMenuItem.Text = "RESTART APP"
        Me.RESTARTAPPToolStripMenuItem.ToolTipText = "Force RESTART the APP!"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(315, 6)
        '
        'BACKUPRESTOREToolStripMenuItem
        '
        Me.BACKUPRESTOREToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator9, Me.BACKUPToolStripMenuItem, Me.ToolStripSeparator11, Me.RESTOREToolStripMenuItem, Me.ToolStripSeparator12})
        Me.BACKUPRESTOREToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.BACKUPRESTOREToolStripMenuItem.Name = "BACKUPRESTOREToolStripMenuItem"
        Me.BACKUPRESTOREToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.BACKUPRESTOREToolStripMenuItem.Text = "BACKUP/RESTORE your CONFIG"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(148, 6)
        '
        'BACKUPToolStripMenuItem
        '
        Me.BACKUPToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.BACKUPToolStripMenuItem.Name = "BACKUPToolStripMenuItem"
        Me.BACKUPToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.BACKUPToolStripMenuItem.Text = "> BACKUP"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(148, 6)
        '
        'RESTOREToolStripMenuItem
        '
        Me.RESTOREToolStripMenuItem.ForeColor = System.Drawing.Color.Green
        Me.RESTOREToolStripMenuItem.Name = "RESTOREToolStripMenuItem"
        Me.RESTOREToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.RESTOREToolStripMenuItem.Text = "> RESTORE"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(148, 6)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(315, 6)
        '
        'DELETEOLDConfigOrCacheToolStripMenuItem
        '
        Me.DELETEOLDConfigOrCacheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator14, Me.DELETEOLDCONFIGToolStripMenuItem, Me.ToolStripSeparator13, Me.DELETEWEBCACHEToolStripMenuItem, Me.ToolStripSeparator15})
        Me.DELETEOLDConfigOrCacheToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DELETEOLDConfigOrCacheToolStripMenuItem.Name = "DELETEOLDConfigOrCacheToolStripMenuItem"
        Me.DELETEOLDConfigOrCacheToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.DELETEOLDConfigOrCacheToolStripMenuItem.Text = "DELETE OLD config or cache"
        Me.DELETEOLDConfigOrCacheToolStripMenuItem.ToolTipText = "Delete the OLD CONFIG if not in use. Please make your backup!"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(223, 6)
        '
        'DELETEOLDCONFIGToolStripMenuItem
        '
        Me.DELETEOLDCONFIGToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DELETEOLDCONFIGToolStripMenuItem.Name = "DELETEOLDCONFIGToolStripMenuItem"
        Me.DELETEOLDCONFIGToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DELETEOLDCONFIGToolStripMenuItem.Text = "> DELETE OLD CONFIG"
        Me.DELETEOLDCONFIGToolStripMenuItem.ToolTipText = "Delete the OLD CONFIG if not in use. Please make your backup!"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(223, 6)
        '
        'DELETEWEBCACHEToolStripMenuItem
        '
        Me.DELETEWEBCACHEToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DELETEWEBCACHEToolStripMenuItem.Name = "DELETEWEBCACHEToolStripMenuItem"
        Me.DELETEWEBCACHEToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DELETEWEBCACHEToolStripMenuItem.Text = "> DELETE WEB CACHE"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(223, 6)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(315, 6)
        '
        'REGISTERToolStripMenuItem
        '
        Me.REGISTERToolStripMenuItem.BackColor = System.Drawing.Color.Yellow
        Me.REGISTERToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.REGISTERToolStripMenuItem.Name = "REGISTERToolStripMenuItem"
        Me.REGISTERToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.REGISTERToolStripMenuItem.Text = "REGISTER"
        Me.REGISTERToolStripMenuItem.ToolTipText = "Thanks for your support!"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(315, 6)
        '
        'WEBLINKToolStripMenuItem
        '
        Me.WEBLINKToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WEBLINKToolStripMenuItem.Name = "WEBLINKToolStripMenuItem"
        Me.WEBLINKToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.WEBLINKToolStripMenuItem.Text = "WEBLINK"
        Me.WEBLINKToolStripMenuItem.ToolTipText = "Your 20 favorite web links!"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.InfoToolStripMenuItem.Text = "?"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 900000
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(217, 82)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(397, 21)
        Me.ComboBox1.TabIndex = 35
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(1226, 461)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnTranslate)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ChkResize)
        Me.Controls.Add(Me.BtTitolo10)
        Me.Controls.Add(Me.BtTitolo9)
        Me.Controls.Add(Me.BtTitolo8)
        Me.Controls.Add(Me.BtTitolo7)
        Me.Controls.Add(Me.BtTitolo6)
        Me.Controls.Add(Me.BtTitolo5)
        Me.Controls.Add(Me.BtTitolo4)
        Me.Controls.Add(Me.BtTitolo3)
        Me.Controls.Add(Me.BtTitolo2)
        Me.Controls.Add(Me.BtTitolo1)
        Me.Controls.Add(Me.btnZoomOut)
        Me.Controls.Add(Me.btnZoomIn)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.btnForward)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.BtTitolo17)
        Me.Controls.Add(Me.cmbBaudRate)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.LblFreq2)
        Me.Controls.Add(Me.BtTitolo19)
        Me.Controls.Add(Me.BtTitolo18)
        Me.Controls.Add(Me.BtTitolo16)
        Me.Controls.Add(Me.BtTitolo15)
        Me.Controls.Add(Me.BtTitolo14)
        Me.Controls.Add(Me.BtTitolo13)
        Me.Controls.Add(Me.BtTitolo12)
        Me.Controls.Add(Me.CmbMode)
        Me.Controls.Add(Me.ChkOnTop)
        Me.Controls.Add(Me.CmbRadio)
        Me.Controls.Add(Me.BtTitolo11)
        Me.Controls.Add(Me.LblComBaud)
        Me.Controls.Add(Me.btnConfiguraCOM)
        Me.Controls.Add(Me.cmbComPort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TextBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "DXClusterClick © 2025 by Jane Doe jdoe@example.com "
        Me.TopMost = True
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
