Imports VB = Microsoft.VisualBasic

Friend Class Form2
	Inherits System.Windows.Forms.Form
	
	' variabili usate per invio comandi
	Dim Com_Autom As Short ' >0 loop di interrogazione automatica
	Dim Txtmessaggio As String ' variabile contenente il messaggio da inviare
	Dim fl_down As Boolean ' utilizzo non chiaro
	Dim AbilitaDebug As Boolean ' abilita/disabilita info sul numero di interrogazioni e risposte
	' variabili per debug
	Dim NumeroInterrogazioni As Integer
	Dim NumeroRisposte As Integer
	Dim Versione As Double ' versione software
	Dim MyUnit As Integer ' unita' di misura richiesta in automatico nella command line
	''' <summary>
	''' True from start-up in automatic mode until a run starts, at the first reply in the
	''' requested unit or by hand.
	''' </summary>
	Dim StartTest As Boolean ' inizializzazione procedura automatica
	
	Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim parms() As String
		Dim AutoMode As Boolean
		' titolo form stampato sopra la form
		Versione = 7.3
		Me.Text = "WinTest1 : Sw Release " & FormatValue(Versione, 1)
		' inizializza variabili per debug
		NumeroInterrogazioni = 0
		NumeroRisposte = 0
		
		' abilita/disabilita info sul numero di interrogazioni e risposte
		AbilitaDebug = False
		
		ModoAuto = False
		
		' lettura dei parametri passati nella command line
		parms = System.Environment.GetCommandLineArgs()
		AutoMode = True
		' parms(0) is the program path. The nine switches sit at odd indices 1 to 17 with their
		' values after them, and the optional /ORX, /ORY, /FSX and /FSY follow only in that order.
		' Switches are matched exactly and case-sensitively.
		If parms.Length >= 19 Then
			If parms(1) <> "/ta" Then AutoMode = False
			If parms(3) <> "/sec" Then AutoMode = False
			If parms(5) <> "/min" Then AutoMode = False
			If parms(7) <> "/hour" Then AutoMode = False
			If parms(9) <> "/of" Then AutoMode = False
			If parms(11) <> "/um" Then AutoMode = False
			If parms(13) <> "/com" Then AutoMode = False
			If parms(15) <> "/baud" Then AutoMode = False
			If parms(17) <> "/str" Then AutoMode = False
			If (parms.Length >= 21) Then
				If parms(19) <> "/ORX" Then AutoMode = False
			End If
			If (parms.Length >= 23) Then
				If parms(21) <> "/ORY" Then AutoMode = False
			End If
			If (parms.Length >= 25) Then
				If parms(23) <> "/FSX" Then AutoMode = False
			End If
			If (parms.Length >= 27) Then
				If parms(25) <> "/FSY" Then AutoMode = False
			End If
			' While StartTest is True, checking Option2 does not stop the log.
			ModoAuto = AutoMode
			StartTest = AutoMode
		End If
		' variabili globali
		ManometroRF = "JET"
		MessaggioDaVisualizzare = ""
		
		' -1 keeps OnBaudRate and OnCanale from reopening the port while the combos are filled; it
		' becomes 0 just before OpenComm.
		InitPhase = -1
		
		' The setup is read first so that command-line values override it.
		ReadSetup()
		
		txt_NomeFile.Text = ""
		
		' These strings are converted on assignment; MyUnit is an Integer, so a non-numeric /um
		' value raises an error here. The /baud and /com values are list indices, not rates or
		' port numbers.
		If ModoAuto = True Then
			' inserito nella command line il tempo di acquisizione in secondi
			TempoDiAcq = parms(2)
			' inserito nella command line il tempo di acquisizione in secondi
			DurataAcqSecondi = parms(4)
			' inserito nella command line il tempo di acquisizione in minuti
			DurataAcqMinuti = parms(6)
			' inserito nella command line il tempo di acquisizione in ore
			DurataAcqOre = parms(8)
			' inserito nella command line il nome del file
			txt_NomeFile.Text = parms(10)
			' inserito nella command line l'unita di misura della coppia
			MyUnit = parms(12)
			' inserito nella command line la numerazione della COM
			Canale = parms(14)
			' inserita nella command line il baudrate
			BaudRate = parms(16)
			' inserita nella command line il tipo di strumento
			StrumentoUsato = parms(18) 'DFI = 0 DFIF=1 BTR=2 DTR=3 DFP =4 DNA=5 LabDMM = 6 BIT02=7 BIT02B=8 PGE=9 DTRB=10 BTRB=11 Idroscan=12 DFX=13 DFXFast=14 Manometro=15 BTR2=16 DFW2=17

			' Val turns a non-numeric value into 0 instead of raising an error.
			If (parms.Length >= 21) Then
				'ORX
				ORX = Val(parms(20))
			End If

			If (parms.Length >= 23) Then
				'ORY
				ORY = Val(parms(22))
			End If
			If (parms.Length >= 25) Then
				'FSX
				FSX = Val(parms(24))
			End If
			If (parms.Length >= 27) Then
				'FSy
				FSY = Val(parms(26))
			End If

		End If

		Lingua_F2()
		
		If Speciale = 2 Or Speciale = 3 Then
			'TDemo1
			Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(My.Application.Info.DirectoryPath & "\TDemo1.ico")
		End If
		
		If Speciale = 1 Then
			'SYVEDOR
			Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(My.Application.Info.DirectoryPath & "\Syvedor.ico")
		End If
		
		' Alimentazione combo box  baud rate
		cbo_Settings.Items.Add("4800")
		cbo_Settings.Items.Add("9600")
		cbo_Settings.Items.Add("19200")
		cbo_Settings.Items.Add("38400")
		cbo_Settings.Items.Add("76800")
		' visualizza baud rate letto dal file Setup
		cbo_Settings.SelectedIndex = BaudRate
		
		cbo_ComStrum.Items.Add("DFI")
		cbo_ComStrum.Items.Add("DFIF")
		cbo_ComStrum.Items.Add("BTR")
		cbo_ComStrum.Items.Add("DTR")
		cbo_ComStrum.Items.Add("DFP")
		cbo_ComStrum.Items.Add("DNA")
		cbo_ComStrum.Items.Add("LabDMM")
		cbo_ComStrum.Items.Add("BIT02")
		cbo_ComStrum.Items.Add("BIT02B")
		cbo_ComStrum.Items.Add("PGE")
		cbo_ComStrum.Items.Add("DTRB")
		cbo_ComStrum.Items.Add("BTRB")
		cbo_ComStrum.Items.Add("IDROSCAN")
		cbo_ComStrum.Items.Add("DFX")
		cbo_ComStrum.Items.Add("DFXFast")
		cbo_ComStrum.Items.Add(ManometroRF)
		cbo_ComStrum.Items.Add("BTR2")
		cbo_ComStrum.Items.Add("DFW2")
		
		' visualizza strumento letto dal file Setup
		cbo_ComStrum.SelectedIndex = StrumentoUsato
		
		ComboBox1.Items.Add("Nm")
		ComboBox1.Items.Add("daNm")
		ComboBox1.Items.Add("oz*ft")
		ComboBox1.Items.Add("oz*inch")
		ComboBox1.Items.Add("kgf*m")
		ComboBox1.Items.Add("kN*m")
		ComboBox1.Items.Add("N*cm")
		ComboBox1.Items.Add("lbf*ft")
		ComboBox1.Items.Add("lbf*inch")
		UnitBTRPlus = -1
		' Selecting index 0 runs ComboBox1_SelectedIndexChanged, which queues p100 for the first
		' tick.
		ComboBox1.SelectedIndex = 0
		
		' Alimentazione combo box canale seriale
		Dim k As Integer
		For k = 1 To 99
			Cbo_COM.Items.Add(k.ToString)
		Next 
		' visualizza canale letto dal file Setup
		Cbo_COM.SelectedIndex = Canale
		
		' Alimentazione combo Box Time Acquisizione
		TimeAcquiList()
		NumAcquiList()
		MinutiList()
		OreList()
		' Checking Option2 runs its handler, which calls OnStop unless StartTest is set. The
		' export buttons stay disabled because InitPhase is still -1.
		Option1.Checked = False
		Option2.Checked = True
		Option1.Enabled = False
		Option2.Enabled = False
		
		' seleziona unita' di misura deafult del nuovo strumento
		UnitaMisura()
		
		Option1.Enabled = True
		Option2.Enabled = True
		
		' fine inserimento sotto controllo variabile INITPHASE =-1
		InitPhase = 0
		
		' inizializza timer per visualizzazione dati ricevuti
		timTx.Interval = 100
		
		' assegna alla variabile lo strumento usato
		Strumento = cbo_ComStrum.Text
		' apertura e inizializzazione  porta seriale
		OpenComm()
		' fine inizializzazione form
		
		TextBox2.Text = FormatValue(ORY, -1)
		TextBox1.Text = FormatValue(FSX, -1)
		TextBox3.Text = FormatValue(FSY, -1)
		TextBox4.Text = FormatValue(ORX, -1)
		
		
		' Button2 picks colours by NumGraf Mod 10, so it uses indices 0 to 9; the first curve gets
		' index 1, and the eleventh gets it again.
		Colori(0) = System.Drawing.Color.DarkBlue 'Bleu [0, 0, 128]
		Colori(1) = System.Drawing.Color.Red 'rosso [255,0, 0 ]
		Colori(2) = System.Drawing.Color.Green 'Verde [0, 255, 0]
		Colori(3) = System.Drawing.Color.DarkBlue 'bleu [0, 0, 128]
		Colori(4) = System.Drawing.Color.Gray 'Grigio [128, 128, 128]
		Colori(5) = System.Drawing.Color.LightYellow '(light yellow [255, 255, 236]
		Colori(6) = System.Drawing.Color.Maroon '(dark red[128, 0, 0])
		Colori(7) = System.Drawing.Color.Orange '(orange[255, 102, 0])
		Colori(8) = System.Drawing.Color.PaleVioletRed
		Colori(9) = System.Drawing.Color.Pink '(pink
		Colori(10) = System.Drawing.Color.Salmon
		
		TextBox5.Text = Tabulatore
		
		InitGraph(True)
		
		Label18.Text = FolderData

		If (Cbo_TimeAcqui.SelectedIndex() = 0) Then
			Button50.Visible = True

		Else
			Button50.Visible = False
		End If
		
		Me.Show()
		
	End Sub

	Private Sub Cmd_Italiano_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Italiano.Click
		' Impostazione lingua italiano
		Italiano()
		Lingua_F2()
	End Sub

	Private Sub Cmd_Inglese_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Inglese.Click
		' Impostazione lingua Inglese
		Inglese()
		Lingua_F2()
	End Sub

	Private Sub Com_Info_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_Info.Click
		' Info sul Software
		Dim Titolo As String
		Dim messaggio As String
		Dim Tline1, Tline2, Tline3, Tline4 As String
		
		Titolo = "WinTest1"
		
		If Speciale = 0 Then
			If (Lingua = 1) Then
				Tline1 = VB.Space(56) & "Versione " & Versione.ToString("0.0")
				Tline2 = "Esempio Sensori s.r.l.  " & "via Roma 1  00100 Esempio (XX) Italia"
				Tline3 = VB.Space(20) & "Telefono n°: +39 000 0000001      Fax n°: +39 000 0000002"
				Tline4 = VB.Space(29) & "email: info@sensori.example                  Internet: www.sensori.example"
			ElseIf (Lingua = 2) Then 
				Tline1 = VB.Space(59) & "Release " & Versione.ToString("0.0")
				Tline2 = "Esempio Sensori s.r.l.  " & "1 Roma street  00100 Esempio (XX) Italy"
				Tline3 = VB.Space(23) & "Phone n°: +39 000 0000001      Fax n°: +39 000 0000002"
				Tline4 = VB.Space(29) & "email: info@sensori.example                 Internet: www.sensori.example"
			Else
				' The fallback branches also rewrite Lingua: an unknown language becomes 3 here,
				' and anything but 1 becomes 2 under Speciale 1.
				Lingua = 3
				Tline1 = VB.Space(59) & "Versión " & Versione.ToString("0.0")
				Tline2 = "Esempio Sensori s.r.l.  " & "Calle Roma 1   00100 Esempio (XX) Italy"
				Tline3 = VB.Space(23) & "N° teléf.: +39 000 0000001      N° Fax : +39 000 0000002"
				
				Tline4 = VB.Space(29) & "email: info@sensori.example                 Internet: www.sensori.example"
			End If
		ElseIf Speciale = 1 Then 
			Tline2 = VB.Space(7) & "Distributore Esempio s.r.l.   " & "via Verdi 2  00200 Esempio (YY) Italia" & VB.Space(7)
			Tline4 = VB.Space(19) & "email: info@distributore.example          Internet: www.distributore.example"
			If (Lingua = 1) Then
				Tline1 = VB.Space(56) & "Versione " & Versione.ToString("0.0")
				Tline3 = VB.Space(20) & "Telefono n°: (+39) 000 0000003       Fax n°: Fax (+39) 000 0000004"
			Else
				Lingua = 2
				Tline1 = VB.Space(59) & "Release " & Versione.ToString("0.0")
				Tline3 = VB.Space(23) & "Phone n°: +39) 000 0000003      Fax n°: Fax (+39) 000 0000004"
			End If
			
		Else
			Tline1 = "WinTest1 Software Version " & Versione.ToString("0.0")
			Tline2 = ""
			Tline3 = ""
			Tline4 = ""
		End If
		
		messaggio = Tline1 & vbCr & Tline2 & vbCr & Tline3 & vbCr & Tline4
		
		MsgBox(messaggio, MsgBoxStyle.OkOnly, Titolo)
	End Sub

	Private Sub cmd_Help2_Click()
		
		Dim Percorso_H As String
		
		If Lingua = 1 Then
			Percorso_H = My.Application.Info.DirectoryPath & "\Manual_ita.pdf"
		ElseIf Lingua = 2 Then 
			Percorso_H = My.Application.Info.DirectoryPath & "\Manual_ing.pdf"
		Else
			Percorso_H = My.Application.Info.DirectoryPath & "\Manual_spa.pdf"
		End If
		
		ShellExec(Percorso_H, "OPEN", 3)
	End Sub

	Private Sub cmdFine2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFine2.Click
		' Close runs OnClose, which saves the setup and closes the port, before End ends the
		' process.
		Me.Close()
		End
	End Sub

	Private Sub Com_Ris1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_Ris1.Click
		' Commands are not written here. fl_postTx makes the next timTx tick in state 0 send
		' Txtmessaggio between carriage returns, and a second click before that tick replaces the
		' first command.
		Txtmessaggio = "p300"
		fl_postTx = True
	End Sub

	Private Sub Com_Ris2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_Ris2.Click

		Txtmessaggio = "p301"
		fl_postTx = True
	End Sub

	Private Sub Com_Ris3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_Ris3.Click
		Txtmessaggio = "p302"
		fl_postTx = True
	End Sub

	Private Sub Com_Ris4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_Ris4.Click
		Txtmessaggio = "p303"
		fl_postTx = True
	End Sub

	Private Sub Com_bar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_bar.Click
		Txtmessaggio = "p103"
		fl_postTx = True
	End Sub

	Private Sub Com_psi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_psi.Click
		Txtmessaggio = "p100"
		fl_postTx = True
	End Sub

	Private Sub Com_MPa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_MPa.Click
		Txtmessaggio = "p101"
		fl_postTx = True
	End Sub

	Private Sub Com_kPa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_kPa.Click
		Txtmessaggio = "p102"
		fl_postTx = True
	End Sub

	Private Sub Com_mbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_mbar.Click
		Txtmessaggio = "p104"
		fl_postTx = True
	End Sub
	
	Private Sub Com_ZeroOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_ZeroOff.Click
		Txtmessaggio = "p600"
		fl_postTx = True
	End Sub
	
	Private Sub Com_ZeroOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Com_ZeroOn.Click
		Txtmessaggio = "p601"
		fl_postTx = True
	End Sub
	
	Private Sub Peak_Off_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Peak_Off.Click
		Txtmessaggio = "p700"
		fl_postTx = True
	End Sub
	
	Private Sub Peak_On_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Peak_On.Click
		Txtmessaggio = "p701"
		fl_postTx = True
	End Sub
	
	Private Sub PeakN_Off_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PeakN_Off.Click
		Txtmessaggio = "p800"
		fl_postTx = True
	End Sub
	
	Private Sub PeakN_On_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PeakN_On.Click
		Txtmessaggio = "p801"
		fl_postTx = True
	End Sub
	
	Private Sub Form2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Public Sub StartTestPressed()
		
		' Disabilita Radio Stop
		Option2.Checked = False
		StartTest = False
		' azzera variabili per DataLogging
		AzzeraDL()
		' inizializzazione tempo di acquisizione
		SelTempoAcqui()
		' inizializzazione tempo di acquisizione
		SelSecondi()
		' inizializzazione tempo di acquisizione
		SelMinuti()
		' inizializzazione tempo di acquisizione
		SelOre()
		' Disabilita Combo Box Setup condizioni dell'acquisizione
		Cbo_TimeAcqui.Enabled = False
		Cbo_NumAcqui.Enabled = False
		Cbo_Minuti.Enabled = False
		Button2.Enabled = False
		Cbo_Ore.Enabled = False
		' Disabilita Combo Box File all'inserimento del nome
		Txt_NomeFile.Enabled = False
		' calcola il tempo di acquisizione
		TempoProva()
		'azzera contatori acquisizione
		Contatore = 0
		' timTx_Tick stops the run once the time since TimeSave reaches TimeTest.
		pacchetti = 0
		' inizializzazione tempo iniziale per datalogger
		BaseTempo = GetTickCount
		' inizializzazione tempo iniziale per salvatggio file
		TimeSave = GetTickCount
		
		InitGraph(True)
	End Sub
	
	' Avviato datalogger
	' 1) pulisce Text Box "valore"
	' 2) inizializza variabili
	'
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		
		' CheckedChanged also fires on uncheck; only the checked state starts a run.
		If eventSender.Checked Then
			StartTestPressed()
		End If
	End Sub
	' Stop datalogging
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		' While an automatic start is pending, checking Stop does nothing.
		If (eventSender.Checked) And StartTest = False Then
			OnStop()
			If InitPhase = 0 Then
				Button3.Enabled = True
				Button6.Enabled = True
			End If
		End If
	End Sub
	Public Sub ManageDFXFast()
		Dim index As Integer
		Dim i, Start As Integer
		Dim Residui As Integer
		Dim segnoC, um1 As Integer
		Dim mille, diecimila, unita, cent, deca As Long
		Dim fine_ricezione As Boolean
		Dim MyValue As Double
		
		
		' legge seriale 
		If MsComm1.BytesToRead >= 6 Then
			fine_ricezione = False

			
			' ho ricevuto Readlength bytes
			BytesLetti = MsComm1.BytesToRead
			' Discarding everything keeps RxBufferIntPtr at 9000 or less. The scan below also
			' reads index RxBufferIntPtr, so RxBufferInt needs at least 9001 elements.
			If RxBufferIntPtr + BytesLetti > 9000 Then
				' il buffer di ricezione  è protende, probabilmente è andato fuori fase
				MsComm1.DiscardInBuffer()
				RxBufferIntPtr = 0
			Else
				' Lettura Buffer seriale
				MsComm1.Read(MyBuffInt, 0, BytesLetti)
				
				' Copia Buffer Seriale nel Buffer Band
				For index = 0 To BytesLetti - 1
					RxBufferInt(RxBufferIntPtr) = MyBuffInt(index)
					RxBufferIntPtr = RxBufferIntPtr + 1
				Next
				
				' Ricerca sequenza di 6 byte tutti con i nibble alti posti a b1111
				Start = 0
				fine_ricezione = False
				' A packet is a header byte whose high nibble is 1111 followed by five bytes whose
				' high nibble is not. Start counts how many of those five have been seen. A marked
				' byte inside a packet only drops the candidate; it is not itself taken as a new
				' header.
				For index = 0 To RxBufferIntPtr
					UltimoIndice = index
					
					Select Case Start
						Case 0
							If (RxBufferInt(index) And &HF0) = &HF0 Then
								' A header with fewer than six bytes behind it ends the scan.
								' Residui and UltimoIndice keep it and its tail so the next read
								' can complete it.
								If RxBufferIntPtr - index < 6 Then ' numero di dati ricevuto non sufficienti
									Residui = RxBufferIntPtr - index
									Exit For
								Else
									Start = 1 ' nibbles alti b1111 trovato
									i = index
								End If
							End If
						Case 1
							If (RxBufferInt(index) And &HF0) = &HF0 Then ' nibbles alti b1111 trovato 
								Start = 0
							Else
								Start = Start + 1
							End If
						Case 2
							If (RxBufferInt(index) And &HF0) = &HF0 Then ' nibbles alti b1111 trovato 
								Start = 0
							Else
								Start = Start + 1
							End If
						Case 3
							If (RxBufferInt(index) And &HF0) = &HF0 Then ' nibbles alti b1111 trovato 
								Start = 0
							Else
								Start = Start + 1
							End If
						Case 4
							If (RxBufferInt(index) And &HF0) = &HF0 Then ' nibbles alti b1111 trovato 
								Start = 0
							Else
								Start = Start + 1
							End If
						Case 5
							' Ultimo byte
							If (RxBufferInt(index) And &HF0) = &HF0 Then
								Start = 0
							Else
								' pacchetto completo
								fine_ricezione = True
								' inizio elaborazione
								Start = 0
								' Esamino i 6 byte
								' RxBufferInt(i + 0) -->  0000sign.x.x.x.
								' RxBufferInt(i + 1) -->  0mmmem.z, mm= unit, e= expo, z =zero
								' RxBufferInt(i + 2) -->  0000next
								' RxBufferInt(i + 3) -->  0000next
								' RxBufferInt(i + 4) -->  0000next
								' RxBufferInt(i + 5) -->  0000next
								um1 = ((RxBufferInt(i + 1) And &H70))
								' RxBufferInt(i + 0) contiene i bit del segno
								segnoC = ((RxBufferInt(i + 0) And &H8))
								' byte piu' significativo del valore
								diecimila = ((RxBufferInt(i + 1) And &HF))
								mille = ((RxBufferInt(i + 2) And &HF))
								cent = ((RxBufferInt(i + 3) And &HF))
								deca = ((RxBufferInt(i + 4) And &HF))
								unita = ((RxBufferInt(i + 5) And &HF))
								' The low nibbles are decimal digits, with byte 1 the most
								' significant. Example: F8 21 02 03 04 05 gives 12345. The sign
								' bit in F8 makes it negative, and um1 = 32 divides by 100, giving
								' -123.45.
								MyValue = unita + deca * 10 + cent * 100 + mille * 1000 + diecimila * 10000

								If segnoC <> 0 Then
									MyValue = -MyValue
								End If
								' A um1 other than 0, 16, 32, 48 or 64 leaves the value unscaled,
								' and the display Select below then keeps the previous
								' MessaggioDaVisualizzare.
								Select Case um1
									Case 0
										MyValue = MyValue * 1
									Case 16 ' 16
										MyValue = MyValue / 10
									Case 32
										MyValue = MyValue / 100
									Case 48
										MyValue = MyValue / 1000
									Case 64
										MyValue = MyValue / 10000
								End Select
								
								' At 500000 stored samples the log stops and further packets are
								' dropped.
								If pacchetti < 500000 Then
									ValoriAcq(pacchetti) = MyValue
									pacchetti = pacchetti + 1
									LastAcqTime = GetTickCount()
								Else
									OnStop()
								End If
							End If
					End Select
				Next
				
				' ricezione pacchetto
				If fine_ricezione Then '
					
					' Only the tail kept by the early exit is moved to the front. When the scan
					' ran to the end, Residui is 0 and the buffer is emptied.
					For index = 0 To Residui - 1
						RxBufferInt(index) = RxBufferInt(UltimoIndice + index)
					Next
					RxBufferIntPtr = Residui
					' Only the last complete packet of this read is shown and saved; every packet
					' was already stored in ValoriAcq.
					Select Case um1
						Case 0
							MessaggioDaVisualizzare = FormatValue(MyValue, 0)
						Case 16
							MessaggioDaVisualizzare = FormatValue(MyValue, 1)
						Case 32
							MessaggioDaVisualizzare = FormatValue(MyValue, 2)
						Case 48
							MessaggioDaVisualizzare = FormatValue(MyValue, 3)
						Case 64
							MessaggioDaVisualizzare = FormatValue(MyValue, 4)
					End Select
					' The unit passed to Unit comes from the low three bits of the header byte,
					' while the decimals come from bits 4 to 6 of the next byte.
					um_rx = CShort(RxBufferInt(i) And &H7)
					' visualizza unit di misura
					Unit(um_rx)
					txt_valore.Text = MessaggioDaVisualizzare
					txt_valore.Select(0, Len(MessaggioDaVisualizzare))
					txt_valore.SelectionAlignment = HorizontalAlignment.Right
					' Salva in file dati letti o solo tempo
					If TempoAcqui >= 0 Then
						If TempoAcqui = 0 Then
							SalvaInFileDFXFast()
						Else
							SalvaInFile()
						End If
					End If
				End If
			End If
		End If
	End Sub
	
	Private Sub timTx_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timTx.Tick
		' Any runtime error in this handler moves on to the next statement, so a serial failure
		' does not stop the timer but can leave a step half done.
		On Error Resume Next
		Dim carattere As String ' carattere per invio seriale
		Dim inviodati As Integer
		Dim index As Integer
		Dim i As Integer ' contatore x ciclo For
		Dim txt As String
		Dim Min As Integer ' minuti
		Dim Perc As Integer
		Dim Lunghezza As Integer
		Dim TimeEx As Integer
		
		' gestione porta COM msg aperta
		If MsComm1.IsOpen Then

			' Gestione protocolllo di comunicazione
			Select Case StatoComm
				Case 0 '  Stato 0 Invio dati
					
					'lettura appena avvenuta nessun dato da leggere (in  ricezione non deve pervenire nulla )
					If fl_postTx  Then
						'richiesta dal programma invio dati senza attesa
						
						MsComm1.DiscardInBuffer()
						BufferRx = ""
						txt = vbCr & Txtmessaggio & vbCr
						' Each character waits at least 5 ms before it is written, then waits
						' until the output buffer is empty. The six characters of CR p000 CR block
						' the UI thread for 30 ms or more.
						For i = 1 To Len(txt)
							TimTxTimeout = GetTickCount()
							Do
							Loop Until GetTickCount() - TimTxTimeout >= 5
							carattere = Mid(txt, i, 1)
							MsComm1.Write(carattere)
							inviodati = 1
							Do While (inviodati > 0)
								' 0 ends the wait if BytesToWrite fails and Resume Next skips it.
								inviodati = 0
								inviodati = MsComm1.BytesToWrite()
							Loop 
						Next 
						fl_postTx = false
						
					ElseIf Strumento = "BIT02B" Or Strumento = "PGE" Or Strumento = "IDROSCAN" Or Strumento = "DFX" Or Strumento = ManometroRF Or Strumento = "DFP" Or Strumento = "BTR2" Or Strumento = "DFW2" Then
						'richiesta dal programma di interrogazione automatica strumenti usando il comando usando comando P000
						NumeroInterrogazioni = NumeroInterrogazioni + 1
						
						MsComm1.DiscardInBuffer()
						BufferRx = ""
						txt = vbCr & "p000" & vbCr
						For i = 1 To Len(txt)
							TimTxTimeout = GetTickCount()
							Do
							Loop Until GetTickCount() - TimTxTimeout >= 5
							carattere = Mid(txt, i, 1)
							MsComm1.Write(carattere)
							inviodati = 1
							Do While (inviodati > 0)
								inviodati = 0
								inviodati = MsComm1.BytesToWrite()
							Loop 
						Next 
					End If
					' The 400 ms reply timeout counts from here, after the last character has gone
					' out.
					TimTxTimeout = GetTickCount()
					StatoComm = 1
					MessaggioDaVisualizzare = ""
				Case 1
					'lettura appena avvenuta nessun dato da leggere (in  ricezione non deve pervenire nulla )
					
					
					If Strumento = "DFXFast" Then
						ManageDFXFast()
						
					Else
						
						' A read starts only when more than Lunghezza bytes are waiting: at least
						' 6 for the binary instruments and 13 for the text ones.
						If Strumento = "BTR" Or Strumento = "DTR" Or Strumento = "DFIF" Or Strumento = "DTRB" Then
							Lunghezza = 5
						Else
							Lunghezza = 12
						End If
						
						'richiesta dal programma ciclo di lettura risposta
						If MsComm1.BytesToRead > Lunghezza Then
							' ho ricevuto Readlength bytes
							BytesLetti = MsComm1.BytesToRead
							' Lettura Buffer Band
							' la lettura binaria è usata per DTR,BTR,DFIF,DTRB e BTRB
							If Strumento <> "BTR" And Strumento <> "DTR" And Strumento <> "DFIF" And Strumento <> "DTRB" And Strumento <> "BTRB" Then
								' Each P or p, and the character after it, become spaces. BufferRx
								' keeps growing across ticks until a parser clears it.
								MsComm1.Read(MyBuff, 0, BytesLetti)
								For Index = 0 To BytesLetti - 1
									If MyBuff(Index) = "P" Or MyBuff(Index) = "p" Then
										MyBuff(Index) = " "
										If Index < BytesLetti - 1 Then
											MyBuff(Index + 1) = " "
										End If
									End If
									BufferRx = BufferRx + MyBuff(Index)
								Next
							Else
								MsComm1.Read(MyBuffInt, 0, BytesLetti)
							End If
							
							If Strumento = "BTR" Or Strumento = "DTR" Or Strumento = "DFIF" Or Strumento = "DTRB" Or Strumento = "BTRB" Then
								' BTR e DTR e DFIF produce una risposta a 5 valori senza spazi tra loro
								RicevutaRisposta()
							ElseIf Strumento = "BIT02B" Or Strumento = "PGE" Or Strumento = "IDROSCAN" Or Strumento = "DFX" Or Strumento = ManometroRF Or Strumento = "DFW2" Or Strumento = "DFP" Or Strumento = "BTR2" Then
								'cerca il Carattere iniziale e finale della risposta che forzatamente sono
								StartStr = InStr(1, BufferRx, "+", CompareMethod.Text)
								If StartStr <> 1 Then
									StartStr = InStr(1, BufferRx, "-", CompareMethod.Text)
								End If
								
								EndStr = InStr(StartStr, BufferRx, vbCr, CompareMethod.Text)
								RicevutaRisposta()
							Else
								'cerca il Carattere iniziale e finale della risposta che forzatamente sono
								StartStr = InStr(1, BufferRx, "+", CompareMethod.Text)
								If StartStr = 0 Then
									StartStr = InStr(1, BufferRx, "-", CompareMethod.Text)
								End If
								EndStr = InStr(StartStr, BufferRx, vbCr, CompareMethod.Text)
								
								If (EndStr - StartStr > 15) And (BytesLetti > 8) Then
									' indica mancata risposta degli uni/dieci ecc
									RicevutaRisposta()
								End If
							End If
							
							' Until a reply is parsed the state stays at 1 and more bytes are
							' appended.
							If Len(MessaggioDaVisualizzare) > 0 Then
								txt_valore.Text = MessaggioDaVisualizzare.Trim()
								txt_valore.Select(1, Len(MessaggioDaVisualizzare))
								txt_valore.SelectionAlignment = HorizontalAlignment.Right
								SalvaInFile()
								StatoComm = 0
							End If
							
						Else
							' timeout ricezione
							If GetTickCount - TimTxTimeout >= 400 Then
								StatoComm = 0
								
								If Strumento = "BIT02B" Or Strumento = "PGE" Or Strumento = "IDROSCAN" Or Strumento = "DFX" Or Strumento = ManometroRF Or Strumento = "DFW2" Or Strumento = "DFP" Or Strumento = "BTR2" Then
									' strumenti che possono andare fuori fase richiedono carattere invio  per portare a capo il cursore
									Tentativi = Tentativi + 1
									
									'Reset Strumento che potrebbe essere andato in blocco
									For i = 1 To 7
										MsComm1.Write(vbCr)
										inviodati = 1
										Do While (inviodati > 0)
											inviodati = 0
											inviodati = MsComm1.BytesToWrite()
										Loop 
										TimTxTimeout = GetTickCount()
										Do
										Loop Until GetTickCount - TimTxTimeout >= 5
									Next 
								End If
								
							End If
							
						End If '
					End If
			End Select
		End If

		If AbilitaDebug Then
			Label1.Text = "Interrogazioni : " & NumeroInterrogazioni.ToString & "  Risposte : " & NumeroRisposte.ToString & " " & MsComm1.BytesToRead.ToString & " " & Tentativi.ToString
		End If
		' gestione datalogger acquisizione dei dati
		If Option1.Checked Then
			' Example: TimeTest 60000 with 15000 ms elapsed gives 75 per cent left. A TimeTest
			' of 0 takes the stop branch for any non-negative TimeEx, so the division never
			' sees zero.
			TimeEx = CInt(GetTickCount - TimeSave)
			If TimeEx >= TimeTest Then ' Tempo Minuti in millisecondi
				OnStop()
			Else
				Perc = CInt(100 - TimeEx / TimeTest * 100)
				EndTime.Text = Perc
			End If
		End If
	End Sub
	
	''' <summary>
	''' Parses the reply for the selected instrument into MessaggioDaVisualizzare, which timTx_Tick
	''' takes as the sign of success. Any error jumps to L0 and clears BufferRx.
	''' </summary>
	Public Sub RicevutaRisposta()
		On Error GoTo L0
		Dim Numero As Long
		Dim index As Integer
		Dim temp As Short
		Dim i As Integer
		Dim segnoC As Short
		Dim um As Short
		Dim diecimila, mille, cent, deca, unita As Long
		Dim valoreLetto As String
		If Strumento = "BTR" Or Strumento = "DTR" Or Strumento = "DFIF" Or Strumento = "DTRB" Or Strumento = "BTRB" Then
			For i = 0 To BytesLetti - 1
				' The &HFF marker needs its five data bytes in this read, and only the first
				' such packet is used.
				If (MyBuffInt(i) = &HFF) And (i + 5 < BytesLetti) Then
					
					' segno del valore
					segnoC = (MyBuffInt(i + 1) And &H8)
					' unita di misura
					um = (MyBuffInt(i + 1) And &H70)
					' byte piu' significativo del valore
					diecimila = (MyBuffInt(i + 1) And &H7) * &H10000 ' decine di migliaia
					mille = (MyBuffInt(i + 2) And &HF) * &H1000 ' migliaia
					' ultime due cifre del valore
					cent = (MyBuffInt(i + 3) And &HF) * &H100 ' centinaia
					deca = (MyBuffInt(i + 4) And &HF) * &H10 ' decine
					' una cifra del valore
					unita = (MyBuffInt(i + 5) And &HF)
					
					' Nibble weights are powers of 16. Low nibbles 0, 1, 2, 3, 4 in bytes i+1 to
					' i+5 give &H1234 = 4660.
					Numero = (diecimila + mille + cent + deca + unita)
					If Strumento <> "DFIF" Then
						If TorqueUnit = 1 Then
							' Numero is a Long, so the converted value is rounded to a whole
							' number. A raw 100 becomes 74 with TorqueUnit 1 and 885 with
							' TorqueUnit 2. DFIF readings are never converted.
							Numero = Numero * 0.737562
						ElseIf TorqueUnit = 2 Then 
							Numero = Numero * 8.85075
						End If
					End If
					MessaggioDaVisualizzare = String.Format("{0:D}", Numero)
					For index = 1 To 5
						' Pads with leading zeros to at least five characters.
						If Len(MessaggioDaVisualizzare) < 5 Then
							MessaggioDaVisualizzare = "0" & MessaggioDaVisualizzare
						End If
					Next 
					' segno
					If segnoC = 8 Then
						'-
						MessaggioDaVisualizzare = "-" & MessaggioDaVisualizzare
					Else
						'+
						MessaggioDaVisualizzare = "+" & MessaggioDaVisualizzare
					End If
					BufferRx = ""
					Select Case um
						' Sign plus five digits is six characters. "+12345" becomes "+1234.5" for
						' 16, "+123.45" for 32, "+12.345" for 48 and "+1.2345" for 64. Any other
						' um gets no decimal point.
						Case 16
							MessaggioDaVisualizzare = Mid(MessaggioDaVisualizzare, 1, 5) & "." & Mid(MessaggioDaVisualizzare, 6, 1)
						Case 32
							MessaggioDaVisualizzare = Mid(MessaggioDaVisualizzare, 1, 4) & "." & Mid(MessaggioDaVisualizzare, 5, 2)
						Case 48
							MessaggioDaVisualizzare = Mid(MessaggioDaVisualizzare, 1, 3) & "." & Mid(MessaggioDaVisualizzare, 4, 3)
						Case 64
							MessaggioDaVisualizzare = Mid(MessaggioDaVisualizzare, 1, 2) & "." & Mid(MessaggioDaVisualizzare, 3, 4)
					End Select
					If Strumento = "DFIF" Then
						Txt_UM1.Text = "  "
					Else
						
						If TorqueUnit = 0 Then
							Txt_UM1.Text = "Nm"
						Else
							' Both ft.lbf and in.lbf show "lbf".
							Txt_UM1.Text = "lbf"
						End If
					End If
					NumeroRisposte += 1
					Tentativi = 0
					Exit For
				End If
			Next i
		ElseIf Strumento = "LabDMM" Or Strumento = "DFI" Or Strumento = "BIT02" Or Strumento = "DNA" Then 
			' strumenti che fanno rispondere in caratteri con valore tra P e segno
			If (EndStr > StartStr + 8) Then
				
				valoreLetto = Mid(BufferRx, StartStr, 7)
				MessaggioDaVisualizzare = valoreLetto
				If Len(valoreLetto) < 7 Then
					BufferRx = ""
				End If
				um_rx = Mid(BufferRx, StartStr + 7, 2)
				Unit(um_rx)
				' IMPOSTA AUTOMATISMI
				
				If ModoAuto And StartTest Then
					' In modo automatico imposta l'unita di misura e fa partire il test
					If um_rx = MyUnit Then
						Option1.Checked = True
						StartTest = False
					Else
						Select Case MyUnit
							Case 0
								Txtmessaggio = "p100" ' psi
							Case 1
								Txtmessaggio = "p101" ' Mpa
							Case 2
								Txtmessaggio = "p102" ' kPa
							Case 3
								Txtmessaggio = "p103" ' Bar
							Case 4
								Txtmessaggio = "p104" ' mbar
						End Select
						fl_postTx = True
					End If
				End If
				
				BufferRx = ""
				NumeroRisposte += 1
				Tentativi = 0
			End If
		ElseIf Strumento = "DFP" Or Strumento = ManometroRF Or Strumento = "BIT02B" Or Strumento = "PGE" Or Strumento = "IDROSCAN" Or Strumento = "DFX" Or Strumento = "BTR2" Or Strumento = "DFW2" Then
			
			' Needs a sign and a CR after it. Here the unit is one character, one position after
			' the seven-character value.
			If StartStr > 0 And EndStr > StartStr Then
				' strumenti che fanno rispondere in caratteri con valore tra il Segno e la lettera P
				MessaggioDaVisualizzare = Mid(BufferRx, StartStr, 7)
				um_rx = Mid(BufferRx, StartStr + 8, 1)
				Unit(um_rx)
				If ModoAuto And StartTest Then
					' In modo automatico imposta l'unita di misura e fa partire il test
					If um_rx = MyUnit Then
						Option1.Checked = True
						StartTest = False
					Else
						Select Case MyUnit
							Case 0
								Txtmessaggio = "p100" ' psi
							Case 1
								Txtmessaggio = "p101" ' Mpa
							Case 2
								Txtmessaggio = "p102" ' kPa
							Case 3
								Txtmessaggio = "p103" ' Bar
							Case 4
								Txtmessaggio = "p104" ' mbar
						End Select
						fl_postTx = True
					End If
				End If
				
				NumeroRisposte += 1
				Tentativi = 0
				
			End If
			
		End If
		
		Exit Sub
L0: 
		BufferRx = ""
	End Sub


	Private Sub OnClose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Salva impostazioni seriale
		SalvaSetup()
		If MsComm1.IsOpen Then
			MsComm1.Close()
		End If
	End Sub
	
	Private Sub OnBaudRate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Settings.SelectedIndexChanged
		' cambio il baud rate
		If InitPhase = 0 Then
			OpenComm()
		End If
	End Sub
	
	Private Sub OnCanale(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo_COM.SelectedIndexChanged
		' Seleziono un canale diverso per la porta seriale
		If InitPhase = 0 Then
			OpenComm()
		End If
	End Sub
	
	''' <summary>
	''' Also runs when Form2_Load sets SelectedIndex, before InitPhase is 0.
	''' </summary>
	Private Sub OnStrumento(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_ComStrum.SelectedIndexChanged
		'seleziona lo strumento
		Strumento = cbo_ComStrum.Text
		
		If Strumento = "BTR2" Then
			Com_mbar.Hide()
			Com_bar.Hide()
			Com_psi.Hide()
			Com_kPa.Hide()
			Com_MPa.Hide()
			RadioButton1.Hide()
			RadioButton2.Hide()
			RadioButton3.Hide()
			ComboBox1.Show()
		ElseIf Strumento = "DTRB" Or Strumento = "BTRB" Or Strumento = "DTR" Or Strumento = "BTR" Or Strumento = "DFXFast" Then 
			'Nascondi set unità di misura
			ComboBox1.Hide()
			Frame3.Hide()
			Frame5.Hide()
			Frame6.Hide()
			Frame7.Hide()
			If Strumento <> "DFXFast" Then
				RadioButton1.Show()
				RadioButton2.Show()
				RadioButton3.Show()
			Else
				Frame1.Hide()
				RadioButton1.Hide()
				RadioButton2.Hide()
				RadioButton3.Hide()
			End If
			Com_mbar.Hide()
			Com_bar.Hide()
			Com_psi.Hide()
			Com_kPa.Hide()
			Com_MPa.Hide()
		Else
			ComboBox1.Hide()
			RadioButton1.Hide()
			RadioButton2.Hide()
			RadioButton3.Hide()
			Frame3.Show()
			Frame5.Show()
			Frame6.Show()
			Frame7.Show()
			Com_mbar.Show()
			Com_bar.Show()
			Com_psi.Show()
			Com_kPa.Show()
			Com_MPa.Show()
		End If
		' cambiato strumento selezionato
		'cambio lo strumento altre parametri vengono passati in automatico
		
		UnitaMisura()
		' Restarts the exchange from state 0 with the new instrument, which also takes DFXFast out
		' of its read-only state 1.
		StatoComm = 0
	End Sub
	
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		' Visualizza manuale in Pdf, seleziona Manual_ita.pdf, il file deve essere inserito nella stessa cartella di Wintest1.exe
		
		
		cmd_Help2_Click()
	End Sub
	
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Dim nomeFile As String
		Dim Campi() As String = {}
		Dim CampoLetto As String
		Dim nomiFile() As String
		Dim contatore As Long
		Dim IndiceColore As Integer
		Dim ViewX As Double
		Dim posAperta, posChiusa As Integer
		Dim label As String
		Dim ViewY As Double
		Dim CampoCorrente As Integer
		Dim RigaLetta As Double
		OpenFileDialog1.InitialDirectory = FolderData
		If Lingua = 2 Then
			OpenFileDialog1.Filter = "Curve Files   (*.txt)|*.txt||"
		Else
			OpenFileDialog1.Filter = "File Grafici  (*.txt)|*.txt||"
		End If
		OpenFileDialog1.FilterIndex = 1
		OpenFileDialog1.CheckFileExists = True
		OpenFileDialog1.CheckPathExists = True
		OpenFileDialog1.DefaultExt = "*.txt"
		OpenFileDialog1.FileName = ""
		OpenFileDialog1.Multiselect = True
		' NumGraf is reset even when the dialog is cancelled.
		NumGraf = 0

		If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' inizializza grafico vuoto
			InitGraph(False)
			Button3.Enabled = True
			Button6.Enabled = True
			nomiFile = OpenFileDialog1.FileNames
			For Each nomeFile In nomiFile
				' Each file is copied over prova.txt, so after a multiple load it holds the last
				' file, and that is what Button3 exports.
				FileIO.FileSystem.CopyFile(nomeFile, My.Application.Info.DirectoryPath & "\prova.txt", True)
				Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(nomeFile)
					NumGraf += 1
					
					contatore = 0
					AxNTGraph1.AddElement()
					IndiceColore = NumGraf Mod 10
					AxNTGraph1.ElementLineColor = Colori(IndiceColore)
					AxNTGraph1.ElementWidth = 2
					MyReader.TextFieldType = FileIO.FieldType.Delimited
					MyReader.SetDelimiters(";")
				
					RigaLetta = 0
					
					' Row 4 carries the y-axis label. From row 5 on, field 1 is the y value and
					' each later field is an x value plotted against it. Lines the parser rejects
					' are skipped.
					Do Until MyReader.EndOfData
						Try
							Campi = MyReader.ReadFields()
							RigaLetta += 1
							CampoCorrente = 0
							For Each CampoLetto In Campi
								Select Case CampoCorrente
									Case 0
										' Primo campo (etichetta)
										
										CampoCorrente = 1
									Case 1
										' Secondo Campo (asse y unità)
										If RigaLetta = 4 Then
											' IndexOf is zero-based but Mid is one-based, so for
											' "Torque (Nm)" the label taken is " (Nm)".
											posAperta = CampoLetto.IndexOf("(")
											posChiusa = CampoLetto.IndexOf(")")
											' estrapola l'etichetta dell'asse y
											label = Mid(CampoLetto, posAperta, posChiusa)
											AxNTGraph1.YLabel = label
										End If
										If RigaLetta > 4 Then
											' Val accepts only a dot as decimal separator and
											' stops at the first other character, so "1,5" gives
											' 1.
											ViewY = Val(CampoLetto)
										End If
										CampoCorrente = 2
									Case Else
										' Campi successivi (valore)
										If RigaLetta > 4 Then
											' The first data row seeds the per-curve maximum and
											' minimum of y.
											If (contatore = 0) Then
												MaxValues(NumGraf) = ViewY
												MinValues(NumGraf) = ViewY
											Else
												If (MaxValues(NumGraf) < ViewY) Then
													MaxValues(NumGraf) = ViewY
												End If
												If (MinValues(NumGraf) > ViewY) Then
													MinValues(NumGraf) = ViewY
												End If
											End If
											' all'inizio del grafico memorizza il minimo e massimo per asse y per approssimare
											' il massimo e minimo istogramma
											contatore += 1
											ViewX = Val(CampoLetto)
											' aggiorna il massimo e minimo del grafico
											CheckFS(ViewX, ViewY)
											AxNTGraph1.PlotXY(ViewX, ViewY, NumGraf)
										End If
								
								End Select
							Next CampoLetto
						Catch ex As FileIO.MalformedLineException
						End Try
					Loop
				End Using
			Next nomeFile
			If NumGraf = 1 Then
				' The name shown is the single file's name minus its last four characters,
				' normally ".txt". With several files it is cleared, and Button3 then exports
				' nothing.
				txt_NomeFile.Text = Mid(OpenFileDialog1.SafeFileName, 1, Len(OpenFileDialog1.SafeFileName) - 4)
			Else
				txt_NomeFile.Text = ""
			End If
			
			DisplayMaxMin()
		End If
		
	End Sub
	
	Private Sub onFSX(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
		' An empty box restores the current value, and non-numeric text becomes 0 through Val; the
		' other axis boxes follow the same rule.
		If TextBox1.Text = "" Then
			TextBox1.Text = FormatValue(FSX, -1)
		Else
			FSX = Val(TextBox1.Text)
			AxNTGraph1.SetRange(ORX, FSX, ORY, FSY)
			DisplayMaxMin()
		End If
	End Sub
	
	Private Sub OnORY(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Leave
		If TextBox2.Text = "" Then
			TextBox2.Text = FormatValue(ORY, -1)
		Else
			ORY = Val(TextBox2.Text)
			AxNTGraph1.SetRange(ORX, FSX, ORY, FSY)
			DisplayMaxMin()
		End If
	End Sub
	
	Private Sub OnFSY(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Leave
		If TextBox3.Text = "" Then
			TextBox3.Text = FormatValue(FSY, -1)
		Else
			FSY = Val(TextBox3.Text)
			AxNTGraph1.SetRange(ORX, FSX, ORY, FSY)
			DisplayMaxMin()
		End If
	End Sub
	
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		
		
		' estrae parametri dal file
		
		Dim nomeFileIn As String
		Dim nomeFileOut As String
		Dim i As Long
		Dim excelApp As Object
		
		' Export needs a file name, which also names the .xls written in FolderData.
		If Txt_NomeFile.Text = "" Then
			Exit Sub
		End If
		nomeFileIn = My.Application.Info.DirectoryPath & "\prova.txt"
		nomeFileOut = My.Application.Info.DirectoryPath & "\Grafico.dat"
		CreaGraficoDat(nomeFileIn, nomeFileOut)
		
		
		
		nomeFileIn = My.Application.Info.DirectoryPath & "\Grafico.dat"
		nomeFileOut = FolderData & "\" & txt_NomeFile.Text & ".xls"
		
		
		
		' Excel opens Grafico.dat as semicolon-separated text and saves it under the new name.
		' With alerts off, an existing file is overwritten without asking. All open workbooks are
		' then closed without saving before Excel quits, also when a step fails.
		On Error Resume Next
		excelApp = CreateObject("Excel.Application")
		If Err.Number = 0 Then
			excelApp.Workbooks.OpenText(FileName:=nomeFileIn, DataType:=xlDelimited, Semicolon:=True)
			excelApp.Workbooks(1).Activate()
			excelApp.DisplayAlerts = False
			excelApp.ActiveWorkbook.SaveAs(FileName:=nomeFileOut, FileFormat:=xlNormal)
			
			' Chiudi tutti
			For i = 1 To excelApp.Workbooks.Count
				excelApp.Workbooks(i).Close(False)
			Next 
			excelApp.Application.Quit()
			excelApp = Nothing
		End If
	End Sub
	
	Private Sub OnOrX(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Leave
		If TextBox4.Text = "" Then
			TextBox4.Text = FormatValue(ORX, -1)
		Else
			ORX = Val(TextBox4.Text)
			AxNTGraph1.SetRange(ORX, FSX, ORY, FSY)
			DisplayMaxMin()
		End If
	End Sub
	
	Private Sub OnsaveGrafico(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		' Salvataggio immagine del grafico
		
		
		' Set file dialog box properties
		SaveFileDialog1.InitialDirectory = FolderData
		If Lingua = 2 Then
			SaveFileDialog1.Filter = "Image Files   (*.bmp)|*.bmp||"
		Else
			SaveFileDialog1.Filter = "Immagine  (*.bmp)|*.bmp||"
		End If
		SaveFileDialog1.FilterIndex = 1
		SaveFileDialog1.CheckPathExists = True
		SaveFileDialog1.DefaultExt = "*.bmp"
		SaveFileDialog1.FileName = ""
		If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			AxNTGraph1.SaveAs(SaveFileDialog1.FileName)
			
		End If
	End Sub
	
	Private Sub OnPrintGraph(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		' print graph
		AxNTGraph1.PrintGraph()
	End Sub
	
	Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
		
	End Sub
	
	Private Sub OnCSV(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
		' Esporta dati in csv
		EsportaCSV()
	End Sub
	
	Private Sub OnSfoglia(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sfoglia.Click
		' cambia il folder per salvare o leggere i file di dati
				
		FolderBrowserDialog1.SelectedPath = FolderData
		' Cancelling leaves SelectedPath at its preset, so FolderData keeps its value.
		FolderBrowserDialog1.ShowDialog()
		FolderData = FolderBrowserDialog1.SelectedPath
		Label18.Text = FolderData
	End Sub
	
	Private Sub OnLinguaSpagnola(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
		' Impostazione lingua spagnola
		Spagnolo()
		Lingua_F2()
	End Sub
	
	Private Sub OnNm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
		TorqueUnit = 0
	End Sub
	
	Private Sub Onlbf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
		TorqueUnit = 1
	End Sub
	
	Private Sub oninlbf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
		TorqueUnit = 2
	End Sub
	
	Private Sub OnTabulatore(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
		' TextBox5 takes one character (MaxLength 1), so Tabulatore is a single character or
		' empty.
		Tabulatore = TextBox5.Text
	End Sub
	
	Private Sub OnTempoAcqui(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_TimeAcqui.SelectedIndexChanged

		' Index 0 shows the manual save button; Form2_Load applies the same rule at start.
		If (Cbo_TimeAcqui.SelectedIndex() = 0) Then
			Button50.Visible = True
	
		Else
			Button50.Visible = False
		End If
	End Sub
	
	Private Sub OnManuale(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
		ForzaSalva()
		
	End Sub
	
	Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

	End Sub
	
	Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

	End Sub
	
	Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
		' Indices 0 to 8 become p100 to p108, so "lbf*ft" at index 7 sends p107. The pressure
		' buttons use the same codes p100 to p104.
		Txtmessaggio = "p10" & Chr(48 + ComboBox1.SelectedIndex())
		fl_postTx = True
	End Sub
End Class
