<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form2
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Com_Info As System.Windows.Forms.Button
	Public WithEvents Cmd_Inglese As System.Windows.Forms.Button
	Public WithEvents Cmd_Italiano As System.Windows.Forms.Button
	Public WithEvents Cbo_COM As System.Windows.Forms.ComboBox
	Public WithEvents cbo_ComStrum As System.Windows.Forms.ComboBox
	Public WithEvents cbo_Settings As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents Txt_NomeFile As System.Windows.Forms.TextBox
	Public WithEvents Cbo_Ore As System.Windows.Forms.ComboBox
	Public WithEvents Cbo_Minuti As System.Windows.Forms.ComboBox
	Public WithEvents EndTime As System.Windows.Forms.TextBox
	Public WithEvents Cbo_NumAcqui As System.Windows.Forms.ComboBox
	Public WithEvents Cbo_TimeAcqui As System.Windows.Forms.ComboBox
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents cmdFine2 As System.Windows.Forms.Button
	Public WithEvents Txt_UM1 As System.Windows.Forms.TextBox
	Public WithEvents PeakN_Off As System.Windows.Forms.Button
	Public WithEvents PeakN_On As System.Windows.Forms.Button
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Com_MPa As System.Windows.Forms.Button
	Public WithEvents Com_kPa As System.Windows.Forms.Button
	Public WithEvents Com_psi As System.Windows.Forms.Button
	Public WithEvents Com_mbar As System.Windows.Forms.Button
	Public WithEvents Com_bar As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Com_Ris3 As System.Windows.Forms.Button
	Public WithEvents Com_Ris4 As System.Windows.Forms.Button
	Public WithEvents Com_Ris2 As System.Windows.Forms.Button
	Public WithEvents Com_Ris1 As System.Windows.Forms.Button
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Com_ZeroOff As System.Windows.Forms.Button
	Public WithEvents Com_ZeroOn As System.Windows.Forms.Button
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Peak_Off As System.Windows.Forms.Button
	Public WithEvents Peak_On As System.Windows.Forms.Button
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents timTx As System.Windows.Forms.Timer
	Friend WithEvents MsComm1 As System.IO.Ports.SerialPort
	Friend WithEvents txt_valore As System.Windows.Forms.RichTextBox
	Public WithEvents Button1 As System.Windows.Forms.Button
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents TextBox2 As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Public WithEvents TextBox3 As System.Windows.Forms.TextBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Public WithEvents TextBox4 As System.Windows.Forms.TextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents AxNTGraph1 As AxNTGRAPHLib.AxNTGraph
	Friend WithEvents Button6 As System.Windows.Forms.Button
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Public WithEvents Sfoglia As System.Windows.Forms.Button
	Public WithEvents Button7 As System.Windows.Forms.Button
	Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents TextBox5 As System.Windows.Forms.TextBox
	Public WithEvents Button50 As System.Windows.Forms.Button
	Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Com_Info = New System.Windows.Forms.Button
        Me.Cmd_Inglese = New System.Windows.Forms.Button
        Me.Cmd_Italiano = New System.Windows.Forms.Button
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.Cbo_COM = New System.Windows.Forms.ComboBox
        Me.cbo_ComStrum = New System.Windows.Forms.ComboBox
        Me.cbo_Settings = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame9 = New System.Windows.Forms.GroupBox
        Me.Txt_NomeFile = New System.Windows.Forms.TextBox
        Me.Cbo_Ore = New System.Windows.Forms.ComboBox
        Me.Cbo_Minuti = New System.Windows.Forms.ComboBox
        Me.EndTime = New System.Windows.Forms.TextBox
        Me.Cbo_NumAcqui = New System.Windows.Forms.ComboBox
        Me.Cbo_TimeAcqui = New System.Windows.Forms.ComboBox
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdFine2 = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.txt_valore = New System.Windows.Forms.RichTextBox
        Me.Txt_UM1 = New System.Windows.Forms.TextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.PeakN_Off = New System.Windows.Forms.Button
        Me.PeakN_On = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Com_MPa = New System.Windows.Forms.Button
        Me.Com_kPa = New System.Windows.Forms.Button
        Me.Com_psi = New System.Windows.Forms.Button
        Me.Com_mbar = New System.Windows.Forms.Button
        Me.Com_bar = New System.Windows.Forms.Button
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Com_Ris3 = New System.Windows.Forms.Button
        Me.Com_Ris4 = New System.Windows.Forms.Button
        Me.Com_Ris2 = New System.Windows.Forms.Button
        Me.Com_Ris1 = New System.Windows.Forms.Button
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Com_ZeroOff = New System.Windows.Forms.Button
        Me.Com_ZeroOn = New System.Windows.Forms.Button
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.Peak_Off = New System.Windows.Forms.Button
        Me.Peak_On = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.timTx = New System.Windows.Forms.Timer(Me.components)
        Me.MsComm1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Button6 = New System.Windows.Forms.Button
        Me.AxNTGraph1 = New AxNTGRAPHLib.AxNTGraph
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Sfoglia = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Button50 = New System.Windows.Forms.Button
        Me.Frame8.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AxNTGraph1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Com_Info
        '
        Me.Com_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_Info.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_Info.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_Info.Location = New System.Drawing.Point(297, 188)
        Me.Com_Info.Name = "Com_Info"
        Me.Com_Info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_Info.Size = New System.Drawing.Size(24, 23)
        Me.Com_Info.TabIndex = 52
        Me.Com_Info.Text = "?"
        Me.Com_Info.UseVisualStyleBackColor = False
        '
        'Cmd_Inglese
        '
        Me.Cmd_Inglese.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_Inglese.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Inglese.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Inglese.Image = CType(resources.GetObject("Cmd_Inglese.Image"), System.Drawing.Image)
        Me.Cmd_Inglese.Location = New System.Drawing.Point(327, 45)
        Me.Cmd_Inglese.Name = "Cmd_Inglese"
        Me.Cmd_Inglese.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Inglese.Size = New System.Drawing.Size(57, 36)
        Me.Cmd_Inglese.TabIndex = 51
        Me.Cmd_Inglese.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Inglese.UseVisualStyleBackColor = False
        '
        'Cmd_Italiano
        '
        Me.Cmd_Italiano.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_Italiano.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Italiano.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Italiano.Image = CType(resources.GetObject("Cmd_Italiano.Image"), System.Drawing.Image)
        Me.Cmd_Italiano.Location = New System.Drawing.Point(327, 5)
        Me.Cmd_Italiano.Name = "Cmd_Italiano"
        Me.Cmd_Italiano.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Italiano.Size = New System.Drawing.Size(57, 36)
        Me.Cmd_Italiano.TabIndex = 50
        Me.Cmd_Italiano.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Italiano.UseVisualStyleBackColor = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame8.Controls.Add(Me.Cbo_COM)
        Me.Frame8.Controls.Add(Me.cbo_ComStrum)
        Me.Frame8.Controls.Add(Me.cbo_Settings)
        Me.Frame8.Controls.Add(Me.Label4)
        Me.Frame8.Controls.Add(Me.Label2)
        Me.Frame8.Controls.Add(Me.Label3)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(8, 0)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(313, 62)
        Me.Frame8.TabIndex = 42
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Comunicazione Seriale"
        '
        'Cbo_COM
        '
        Me.Cbo_COM.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_COM.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_COM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_COM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_COM.Location = New System.Drawing.Point(224, 32)
        Me.Cbo_COM.Name = "Cbo_COM"
        Me.Cbo_COM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_COM.Size = New System.Drawing.Size(57, 21)
        Me.Cbo_COM.TabIndex = 53
        '
        'cbo_ComStrum
        '
        Me.cbo_ComStrum.BackColor = System.Drawing.SystemColors.Window
        Me.cbo_ComStrum.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbo_ComStrum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_ComStrum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbo_ComStrum.Location = New System.Drawing.Point(10, 32)
        Me.cbo_ComStrum.Name = "cbo_ComStrum"
        Me.cbo_ComStrum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbo_ComStrum.Size = New System.Drawing.Size(120, 21)
        Me.cbo_ComStrum.TabIndex = 44
        '
        'cbo_Settings
        '
        Me.cbo_Settings.BackColor = System.Drawing.SystemColors.Window
        Me.cbo_Settings.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbo_Settings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Settings.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbo_Settings.Location = New System.Drawing.Point(136, 32)
        Me.cbo_Settings.Name = "cbo_Settings"
        Me.cbo_Settings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbo_Settings.Size = New System.Drawing.Size(65, 21)
        Me.cbo_Settings.TabIndex = 43
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Strumento"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(136, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Baud rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(224, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "COM"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame9.Controls.Add(Me.Txt_NomeFile)
        Me.Frame9.Controls.Add(Me.Cbo_Ore)
        Me.Frame9.Controls.Add(Me.Cbo_Minuti)
        Me.Frame9.Controls.Add(Me.EndTime)
        Me.Frame9.Controls.Add(Me.Cbo_NumAcqui)
        Me.Frame9.Controls.Add(Me.Cbo_TimeAcqui)
        Me.Frame9.Controls.Add(Me.Option2)
        Me.Frame9.Controls.Add(Me.Option1)
        Me.Frame9.Controls.Add(Me.Label15)
        Me.Frame9.Controls.Add(Me.Label14)
        Me.Frame9.Controls.Add(Me.Label12)
        Me.Frame9.Controls.Add(Me.Label11)
        Me.Frame9.Controls.Add(Me.Label10)
        Me.Frame9.Controls.Add(Me.Label9)
        Me.Frame9.Controls.Add(Me.Label8)
        Me.Frame9.Controls.Add(Me.Label6)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(8, 63)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(313, 119)
        Me.Frame9.TabIndex = 11
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Data Logger"
        '
        'Txt_NomeFile
        '
        Me.Txt_NomeFile.AcceptsReturn = True
        Me.Txt_NomeFile.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_NomeFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_NomeFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_NomeFile.Location = New System.Drawing.Point(99, 89)
        Me.Txt_NomeFile.MaxLength = 0
        Me.Txt_NomeFile.Name = "Txt_NomeFile"
        Me.Txt_NomeFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_NomeFile.Size = New System.Drawing.Size(90, 20)
        Me.Txt_NomeFile.TabIndex = 35
        '
        'Cbo_Ore
        '
        Me.Cbo_Ore.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_Ore.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_Ore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Ore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_Ore.Location = New System.Drawing.Point(195, 88)
        Me.Cbo_Ore.Name = "Cbo_Ore"
        Me.Cbo_Ore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_Ore.Size = New System.Drawing.Size(57, 21)
        Me.Cbo_Ore.TabIndex = 30
        '
        'Cbo_Minuti
        '
        Me.Cbo_Minuti.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_Minuti.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_Minuti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Minuti.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_Minuti.Location = New System.Drawing.Point(195, 64)
        Me.Cbo_Minuti.Name = "Cbo_Minuti"
        Me.Cbo_Minuti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_Minuti.Size = New System.Drawing.Size(57, 21)
        Me.Cbo_Minuti.TabIndex = 29
        '
        'EndTime
        '
        Me.EndTime.AcceptsReturn = True
        Me.EndTime.BackColor = System.Drawing.SystemColors.Window
        Me.EndTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EndTime.Enabled = False
        Me.EndTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EndTime.Location = New System.Drawing.Point(114, 45)
        Me.EndTime.MaxLength = 0
        Me.EndTime.Name = "EndTime"
        Me.EndTime.ReadOnly = True
        Me.EndTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndTime.Size = New System.Drawing.Size(57, 20)
        Me.EndTime.TabIndex = 27
        Me.EndTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Cbo_NumAcqui
        '
        Me.Cbo_NumAcqui.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_NumAcqui.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_NumAcqui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_NumAcqui.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_NumAcqui.Location = New System.Drawing.Point(195, 40)
        Me.Cbo_NumAcqui.Name = "Cbo_NumAcqui"
        Me.Cbo_NumAcqui.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_NumAcqui.Size = New System.Drawing.Size(57, 21)
        Me.Cbo_NumAcqui.TabIndex = 26
        '
        'Cbo_TimeAcqui
        '
        Me.Cbo_TimeAcqui.BackColor = System.Drawing.SystemColors.Window
        Me.Cbo_TimeAcqui.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbo_TimeAcqui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_TimeAcqui.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbo_TimeAcqui.Location = New System.Drawing.Point(114, 20)
        Me.Cbo_TimeAcqui.Name = "Cbo_TimeAcqui"
        Me.Cbo_TimeAcqui.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cbo_TimeAcqui.Size = New System.Drawing.Size(70, 21)
        Me.Cbo_TimeAcqui.TabIndex = 25
        '
        'Option2
        '
        Me.Option2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(58, 68)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(57, 17)
        Me.Option2.TabIndex = 13
        Me.Option2.TabStop = True
        Me.Option2.Text = "Stop"
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option1
        '
        Me.Option1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(10, 68)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(57, 17)
        Me.Option1.TabIndex = 12
        Me.Option1.TabStop = True
        Me.Option1.Text = "Start"
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(10, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(83, 25)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Nome File"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(172, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(17, 17)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "%"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(258, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(49, 17)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Ore"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(258, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(49, 17)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Minuti"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(258, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(49, 17)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Secondi"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label9.Location = New System.Drawing.Point(5, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(89, 17)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Tempo residuo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(186, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(121, 17)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Durata Acquisizione"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(105, 27)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Tempo Acquisizione"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdFine2
        '
        Me.cmdFine2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdFine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFine2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFine2.Image = CType(resources.GetObject("cmdFine2.Image"), System.Drawing.Image)
        Me.cmdFine2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdFine2.Location = New System.Drawing.Point(327, 161)
        Me.cmdFine2.Name = "cmdFine2"
        Me.cmdFine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFine2.Size = New System.Drawing.Size(57, 36)
        Me.cmdFine2.TabIndex = 1
        Me.cmdFine2.Text = "Exit"
        Me.cmdFine2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFine2.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame4.Controls.Add(Me.txt_valore)
        Me.Frame4.Controls.Add(Me.Txt_UM1)
        Me.Frame4.Controls.Add(Me.Frame3)
        Me.Frame4.Controls.Add(Me.Frame1)
        Me.Frame4.Controls.Add(Me.Frame5)
        Me.Frame4.Controls.Add(Me.Frame6)
        Me.Frame4.Controls.Add(Me.Frame7)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(388, 0)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(337, 292)
        Me.Frame4.TabIndex = 0
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Comandi Remoti"
        '
        'txt_valore
        '
        Me.txt_valore.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt_valore.Font = New System.Drawing.Font("Courier New", 44.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_valore.Location = New System.Drawing.Point(16, 30)
        Me.txt_valore.Multiline = False
        Me.txt_valore.Name = "txt_valore"
        Me.txt_valore.ReadOnly = True
        Me.txt_valore.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.txt_valore.ShortcutsEnabled = False
        Me.txt_valore.Size = New System.Drawing.Size(304, 71)
        Me.txt_valore.TabIndex = 38
        Me.txt_valore.Text = ""
        Me.txt_valore.WordWrap = False
        '
        'Txt_UM1
        '
        Me.Txt_UM1.AcceptsReturn = True
        Me.Txt_UM1.BackColor = System.Drawing.Color.Yellow
        Me.Txt_UM1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_UM1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_UM1.Enabled = False
        Me.Txt_UM1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_UM1.Location = New System.Drawing.Point(144, 109)
        Me.Txt_UM1.MaxLength = 0
        Me.Txt_UM1.Name = "Txt_UM1"
        Me.Txt_UM1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_UM1.Size = New System.Drawing.Size(49, 13)
        Me.Txt_UM1.TabIndex = 37
        Me.Txt_UM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame3.Controls.Add(Me.PeakN_Off)
        Me.Frame3.Controls.Add(Me.PeakN_On)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(128, 216)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(97, 73)
        Me.Frame3.TabIndex = 20
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Picco Neg."
        '
        'PeakN_Off
        '
        Me.PeakN_Off.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PeakN_Off.Cursor = System.Windows.Forms.Cursors.Default
        Me.PeakN_Off.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PeakN_Off.Location = New System.Drawing.Point(16, 42)
        Me.PeakN_Off.Name = "PeakN_Off"
        Me.PeakN_Off.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PeakN_Off.Size = New System.Drawing.Size(65, 21)
        Me.PeakN_Off.TabIndex = 22
        Me.PeakN_Off.Text = "Off"
        Me.PeakN_Off.UseVisualStyleBackColor = False
        '
        'PeakN_On
        '
        Me.PeakN_On.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PeakN_On.Cursor = System.Windows.Forms.Cursors.Default
        Me.PeakN_On.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PeakN_On.Location = New System.Drawing.Point(16, 20)
        Me.PeakN_On.Name = "PeakN_On"
        Me.PeakN_On.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PeakN_On.Size = New System.Drawing.Size(65, 21)
        Me.PeakN_On.TabIndex = 21
        Me.PeakN_On.Text = "On"
        Me.PeakN_On.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame1.Controls.Add(Me.ComboBox1)
        Me.Frame1.Controls.Add(Me.RadioButton3)
        Me.Frame1.Controls.Add(Me.RadioButton2)
        Me.Frame1.Controls.Add(Me.RadioButton1)
        Me.Frame1.Controls.Add(Me.Com_MPa)
        Me.Frame1.Controls.Add(Me.Com_kPa)
        Me.Frame1.Controls.Add(Me.Com_psi)
        Me.Frame1.Controls.Add(Me.Com_mbar)
        Me.Frame1.Controls.Add(Me.Com_bar)
        Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame1.Location = New System.Drawing.Point(152, 127)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(169, 83)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Unità di Misura"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(44, 25)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(86, 21)
        Me.ComboBox1.TabIndex = 23
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(83, 25)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(47, 17)
        Me.RadioButton3.TabIndex = 22
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "in.lbf"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(16, 48)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton2.TabIndex = 21
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "ft.lbf"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(16, 24)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(41, 17)
        Me.RadioButton1.TabIndex = 20
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Nm"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Com_MPa
        '
        Me.Com_MPa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_MPa.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_MPa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_MPa.Location = New System.Drawing.Point(106, 48)
        Me.Com_MPa.Name = "Com_MPa"
        Me.Com_MPa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_MPa.Size = New System.Drawing.Size(51, 25)
        Me.Com_MPa.TabIndex = 19
        Me.Com_MPa.Text = "MPa"
        Me.Com_MPa.UseVisualStyleBackColor = False
        '
        'Com_kPa
        '
        Me.Com_kPa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_kPa.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_kPa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_kPa.Location = New System.Drawing.Point(58, 48)
        Me.Com_kPa.Name = "Com_kPa"
        Me.Com_kPa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_kPa.Size = New System.Drawing.Size(41, 25)
        Me.Com_kPa.TabIndex = 18
        Me.Com_kPa.Text = "kPa"
        Me.Com_kPa.UseVisualStyleBackColor = False
        '
        'Com_psi
        '
        Me.Com_psi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_psi.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_psi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_psi.Location = New System.Drawing.Point(10, 48)
        Me.Com_psi.Name = "Com_psi"
        Me.Com_psi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_psi.Size = New System.Drawing.Size(41, 25)
        Me.Com_psi.TabIndex = 17
        Me.Com_psi.Text = "psi"
        Me.Com_psi.UseVisualStyleBackColor = False
        '
        'Com_mbar
        '
        Me.Com_mbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_mbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_mbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_mbar.Location = New System.Drawing.Point(10, 21)
        Me.Com_mbar.Name = "Com_mbar"
        Me.Com_mbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_mbar.Size = New System.Drawing.Size(41, 25)
        Me.Com_mbar.TabIndex = 16
        Me.Com_mbar.Text = "mbar"
        Me.Com_mbar.UseVisualStyleBackColor = False
        '
        'Com_bar
        '
        Me.Com_bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_bar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_bar.Location = New System.Drawing.Point(58, 21)
        Me.Com_bar.Name = "Com_bar"
        Me.Com_bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_bar.Size = New System.Drawing.Size(41, 25)
        Me.Com_bar.TabIndex = 15
        Me.Com_bar.Text = "bar"
        Me.Com_bar.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame5.Controls.Add(Me.Com_Ris3)
        Me.Frame5.Controls.Add(Me.Com_Ris4)
        Me.Frame5.Controls.Add(Me.Com_Ris2)
        Me.Frame5.Controls.Add(Me.Com_Ris1)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(16, 127)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(121, 83)
        Me.Frame5.TabIndex = 7
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Risoluzione"
        '
        'Com_Ris3
        '
        Me.Com_Ris3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_Ris3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_Ris3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_Ris3.Location = New System.Drawing.Point(16, 46)
        Me.Com_Ris3.Name = "Com_Ris3"
        Me.Com_Ris3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_Ris3.Size = New System.Drawing.Size(41, 25)
        Me.Com_Ris3.TabIndex = 4
        Me.Com_Ris3.Text = "x 5"
        Me.Com_Ris3.UseVisualStyleBackColor = False
        '
        'Com_Ris4
        '
        Me.Com_Ris4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_Ris4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_Ris4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_Ris4.Location = New System.Drawing.Point(64, 46)
        Me.Com_Ris4.Name = "Com_Ris4"
        Me.Com_Ris4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_Ris4.Size = New System.Drawing.Size(41, 25)
        Me.Com_Ris4.TabIndex = 5
        Me.Com_Ris4.Text = "x 10"
        Me.Com_Ris4.UseVisualStyleBackColor = False
        '
        'Com_Ris2
        '
        Me.Com_Ris2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_Ris2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_Ris2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_Ris2.Location = New System.Drawing.Point(64, 19)
        Me.Com_Ris2.Name = "Com_Ris2"
        Me.Com_Ris2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_Ris2.Size = New System.Drawing.Size(41, 25)
        Me.Com_Ris2.TabIndex = 3
        Me.Com_Ris2.Text = "x 2"
        Me.Com_Ris2.UseVisualStyleBackColor = False
        '
        'Com_Ris1
        '
        Me.Com_Ris1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_Ris1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_Ris1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_Ris1.Location = New System.Drawing.Point(16, 19)
        Me.Com_Ris1.Name = "Com_Ris1"
        Me.Com_Ris1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_Ris1.Size = New System.Drawing.Size(41, 25)
        Me.Com_Ris1.TabIndex = 2
        Me.Com_Ris1.Text = "x 1"
        Me.Com_Ris1.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame6.Controls.Add(Me.Com_ZeroOff)
        Me.Frame6.Controls.Add(Me.Com_ZeroOn)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(240, 216)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(81, 73)
        Me.Frame6.TabIndex = 8
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Zero"
        '
        'Com_ZeroOff
        '
        Me.Com_ZeroOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_ZeroOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_ZeroOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_ZeroOff.Location = New System.Drawing.Point(16, 41)
        Me.Com_ZeroOff.Name = "Com_ZeroOff"
        Me.Com_ZeroOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_ZeroOff.Size = New System.Drawing.Size(49, 21)
        Me.Com_ZeroOff.TabIndex = 39
        Me.Com_ZeroOff.Text = "Off"
        Me.Com_ZeroOff.UseVisualStyleBackColor = False
        '
        'Com_ZeroOn
        '
        Me.Com_ZeroOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Com_ZeroOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.Com_ZeroOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Com_ZeroOn.Location = New System.Drawing.Point(16, 20)
        Me.Com_ZeroOn.Name = "Com_ZeroOn"
        Me.Com_ZeroOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Com_ZeroOn.Size = New System.Drawing.Size(49, 21)
        Me.Com_ZeroOn.TabIndex = 38
        Me.Com_ZeroOn.Text = "On"
        Me.Com_ZeroOn.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame7.Controls.Add(Me.Peak_Off)
        Me.Frame7.Controls.Add(Me.Peak_On)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(15, 216)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(97, 73)
        Me.Frame7.TabIndex = 9
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Picco Pos."
        '
        'Peak_Off
        '
        Me.Peak_Off.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Peak_Off.Cursor = System.Windows.Forms.Cursors.Default
        Me.Peak_Off.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Peak_Off.Location = New System.Drawing.Point(16, 42)
        Me.Peak_Off.Name = "Peak_Off"
        Me.Peak_Off.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Peak_Off.Size = New System.Drawing.Size(65, 21)
        Me.Peak_Off.TabIndex = 41
        Me.Peak_Off.Text = "Off"
        Me.Peak_Off.UseVisualStyleBackColor = False
        '
        'Peak_On
        '
        Me.Peak_On.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Peak_On.Cursor = System.Windows.Forms.Cursors.Default
        Me.Peak_On.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Peak_On.Location = New System.Drawing.Point(16, 20)
        Me.Peak_On.Name = "Peak_On"
        Me.Peak_On.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Peak_On.Size = New System.Drawing.Size(65, 21)
        Me.Peak_On.TabIndex = 40
        Me.Peak_On.Text = "On"
        Me.Peak_On.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(304, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Valore"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'timTx
        '
        Me.timTx.Enabled = True
        Me.timTx.Interval = 5
        '
        'MsComm1
        '
        Me.MsComm1.DtrEnable = True
        Me.MsComm1.RtsEnable = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(327, 125)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(57, 36)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "Help"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(98, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(35, 17)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "FSX"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(129, 15)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(54, 20)
        Me.TextBox1.TabIndex = 56
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(39, 39)
        Me.TextBox2.MaxLength = 0
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(54, 20)
        Me.TextBox2.TabIndex = 58
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(35, 17)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "ORY"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(9, 61)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox1.TabIndex = 59
        Me.CheckBox1.Text = "AutoRange"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(215, 215)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 32)
        Me.Button2.TabIndex = 60
        Me.Button2.Text = "Load Curve"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(129, 36)
        Me.TextBox3.MaxLength = 0
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3.Size = New System.Drawing.Size(54, 20)
        Me.TextBox3.TabIndex = 62
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(98, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(35, 17)
        Me.Label13.TabIndex = 61
        Me.Label13.Text = "FSY"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Silver
        Me.Button3.Enabled = False
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(10, 187)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(135, 24)
        Me.Button3.TabIndex = 63
        Me.Button3.Text = "Export in Excel (xls file)"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TextBox4
        '
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(39, 15)
        Me.TextBox4.MaxLength = 0
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox4.Size = New System.Drawing.Size(54, 20)
        Me.TextBox4.TabIndex = 65
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(35, 17)
        Me.Label16.TabIndex = 64
        Me.Label16.Text = "ORX"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(12, 237)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(195, 84)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(327, 203)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(57, 44)
        Me.Button4.TabIndex = 67
        Me.Button4.Text = "Salva  Grafico"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Silver
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(215, 251)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(169, 26)
        Me.Button5.TabIndex = 68
        Me.Button5.Text = "Stampa  Grafico"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Silver
        Me.Button6.Enabled = False
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(148, 187)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(146, 24)
        Me.Button6.TabIndex = 115
        Me.Button6.Text = "Export in Excel (csv file)"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'AxNTGraph1
        '
        Me.AxNTGraph1.Location = New System.Drawing.Point(12, 329)
        Me.AxNTGraph1.Name = "AxNTGraph1"
        Me.AxNTGraph1.OcxState = CType(resources.GetObject("AxNTGraph1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxNTGraph1.Size = New System.Drawing.Size(713, 365)
        Me.AxNTGraph1.TabIndex = 114
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(306, 296)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(77, 19)
        Me.Label17.TabIndex = 116
        Me.Label17.Text = "Cartella Dati"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(388, 292)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(279, 25)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Tempo Acquisizione"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Sfoglia
        '
        Me.Sfoglia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Sfoglia.Cursor = System.Windows.Forms.Cursors.Default
        Me.Sfoglia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Sfoglia.Location = New System.Drawing.Point(670, 293)
        Me.Sfoglia.Name = "Sfoglia"
        Me.Sfoglia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Sfoglia.Size = New System.Drawing.Size(55, 24)
        Me.Sfoglia.TabIndex = 117
        Me.Sfoglia.Text = "Off"
        Me.Sfoglia.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(327, 85)
        Me.Button7.Name = "Button7"
        Me.Button7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button7.Size = New System.Drawing.Size(57, 36)
        Me.Button7.TabIndex = 118
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(12, 215)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(167, 21)
        Me.Label19.TabIndex = 119
        Me.Label19.Text = "Tempo Acquisizione"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.AcceptsReturn = True
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(182, 216)
        Me.TextBox5.MaxLength = 1
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox5.Size = New System.Drawing.Size(24, 20)
        Me.TextBox5.TabIndex = 120
        '
        'Button50
        '
        Me.Button50.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button50.Location = New System.Drawing.Point(213, 280)
        Me.Button50.Name = "Button50"
        Me.Button50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button50.Size = New System.Drawing.Size(87, 37)
        Me.Button50.TabIndex = 123
        Me.Button50.Text = "Salva Punto"
        Me.Button50.UseVisualStyleBackColor = False
        Me.Button50.Visible = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(736, 705)
        Me.Controls.Add(Me.Button50)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Sfoglia)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.AxNTGraph1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Com_Info)
        Me.Controls.Add(Me.Cmd_Inglese)
        Me.Controls.Add(Me.Cmd_Italiano)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame9)
        Me.Controls.Add(Me.cmdFine2)
        Me.Controls.Add(Me.Frame4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TDemo1"
        Me.Frame8.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.AxNTGraph1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
