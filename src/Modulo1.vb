' Drives a serial data-logger window. It fills and translates the controls of Form2, opens the
' serial port, saves and reloads setup.dat, and records readings to text files while plotting them
' on AxNTGraph1. SelTempoAcqui turns the interval combo into TempoAcqui in milliseconds.
' SalvaInFile compares that interval with BaseTempo and hands due samples to ForzaSalva, which
' appends to prova.txt and to the named .txt under FolderData, tracks MaxValues(1) and
' MinValues(1), and lets CheckFS widen the axes before plotting. All state lives in public module
' fields shared with Form2, with TimeSave as time zero for every plotted time. AzzeraDL or
' InitFileProva writes the file header before rows are appended; OnStop restores the controls, may
' replay the ValoriAcq buffer into the file, labels max and min, and in ModoAuto calls EsportaCSV,
' which tries to write the .csv and then closes the program.
Imports System.IO
Imports AxNTGRAPHLib
Module Modulo1

    ''' <summary>
    ''' When True, OnStop finishes by calling EsportaCSV, and EsportaCSV then closes Form2 and stops
    ''' the process with End, provided a file name is set.
    ''' </summary>
    Public ModoAuto As Boolean

#Region "Dichiarazione Variabili"
    ''' <summary>
    ''' Compared with "BTR2" in Unit to pick the combo-based unit path, and with "DFXFast" in OnStop
    ''' to decide whether the buffered samples are replayed into the file.
    ''' </summary>
    Public Strumento As String
    Public MessaggioDaVisualizzare As String
    Public StrumentoUsato As Integer
    ' Variabili usate per il Grafico
    Public FSX, FSY, ORY, ORX As Double
    ''' <summary>
    ''' Folder for the named .txt, .tmp and .csv files, joined with "\" and the name from
    ''' Txt_NomeFile. ReadSetup swaps an empty value, or one containing "VB98_NET", for the Dati
    ''' folder under the program directory.
    ''' </summary>
    Public FolderData As String
    ''' <summary>
    ''' Value 3 makes the MPa button and the matching Unit case read "kg/cm2" instead of "MPa".
    ''' </summary>
    Public Speciale As Integer
    ''' <summary>
    ''' Filled by AzzeraDL from the current time and date as strings, then written into the header
    ''' line by InitFileProva.
    ''' </summary>
    Public DataInizio, OraInizio As String
    ' Variabili usate per la comunicazione seriale
    Public BufferRx As String
    ''' <summary>
    ''' Holds the cbo_Settings index, not a rate; OpenComm maps index 0 to 4 onto 4800, 9600, 19200,
    ''' 38400 and 76800 baud.
    ''' </summary>
    Public BaudRate As Integer
    ''' <summary>
    ''' Stores the Cbo_COM index for setup.dat; the port name itself is built from Cbo_COM.Text in
    ''' OpenComm.
    ''' </summary>
    Public Canale As Integer
    ''' <summary>
    ''' Declared with upper bound 10000, so it holds 10001 bytes, as do MyBuff and MyBuffInt below.
    ''' </summary>
    Public RxBufferInt(10000) As Byte
    ''' <summary>
    ''' Reset to 0 by OpenComm each time the port opens without error.
    ''' </summary>
    Public RxBufferIntPtr As Integer
    Public MyBuff(10000) As Char
    Public MyBuffInt(10000) As Byte
    ''' <summary>
    ''' Number of valid values in ValoriAcq; the newest sits at pacchetti - 1, and 0 makes
    ''' SalvaInFileDFXFast skip plotting and OnStop skip the replay.
    ''' </summary>
    Public pacchetti As Integer
    ''' <summary>
    ''' Sample buffer with 500001 slots; OnStop writes and plots slots 0 to pacchetti - 1, spacing
    ''' them evenly in time.
    ''' </summary>
    Public ValoriAcq(500000) As Double
    Public DP As String
    ''' <summary>
    ''' Cleared by OpenComm after a successful open, together with BufferRx, StatoComm and
    ''' Tentativi.
    ''' </summary>
    Public fl_postTx As Boolean
    Public UltimoIndice As Integer

    ' Variabili usate per l´acquisizione
    Public Secondi, Minuti, Ore As Integer
    ''' <summary>
    ''' Test length in milliseconds from TempoProva: the sum of Secondi, Minuti and Ore, which
    ''' SelSecondi, SelMinuti and SelOre all leave in seconds, times 1000.
    ''' </summary>
    Public TimeTest As Integer
    ''' <summary>
    ''' Cbo_TimeAcqui index, saved to and read from setup.dat and reselected by TimeAcquiList;
    ''' SelTempoAcqui turns the live index into TempoAcqui.
    ''' </summary>
    Public TempoDiAcq As Integer
    ''' <summary>
    ''' Running sample number written as the first column of each row; 0 makes ForzaSalva seed
    ''' MaxValues(1) and MinValues(1) with the current value.
    ''' </summary>
    Public Contatore As Long
    ''' <summary>
    ''' GetTickCount reading taken by ForzaSalva after each save; SalvaInFile measures the interval
    ''' from it, so the next sample falls due TempoAcqui ms after the previous save.
    ''' </summary>
    Public BaseTempo As Long
    ''' <summary>
    ''' Combo indices for the run length, saved in setup.dat and reselected by NumAcquiList,
    ''' MinutiList and OreList.
    ''' </summary>
    Public DurataAcqSecondi As Integer
    Public DurataAcqMinuti As Integer
    Public DurataAcqOre As Integer
    ''' <summary>
    ''' GetTickCount reading that marks time zero: every plotted or logged time is (GetTickCount -
    ''' TimeSave) / 1000 seconds, and OnStop uses it with LastAcqTime to space buffered samples.
    ''' </summary>
    Public TimeSave As Long
    ''' <summary>
    ''' um_rx is the unit code Unit translates; nFile is the file number InitFileProva opens and
    ''' OnStop or AzzeraDL later write to and close, so callers share the open header file through
    ''' it.
    ''' </summary>
    Public um_rx As Short, EndStr As Short, StartStr As Short, nFile As Short
    ''' <summary>
    ''' Any nonzero value makes OnStop return after restoring the controls, skipping the replay, the
    ''' max/min labels and the export.
    ''' </summary>
    Public InitPhase As Single
    ''' <summary>
    ''' Reset to 0 by OpenComm after a successful open.
    ''' </summary>
    Public StatoComm As Short
    ''' <summary>
    ''' Saved in setup.dat; UnitaMisura checks RadioButton1 for 0, RadioButton2 for 1 and
    ''' RadioButton3 for any other value, when the instrument matches none of its named cases.
    ''' </summary>
    Public TorqueUnit As Short
    Public TimTxTimeout As Long
    ''' <summary>
    ''' Last unit index shown for a BTR2; Unit compares um_rx with it, so ComboBox1, Txt_UM1 and the
    ''' Y label are rewritten only when the code changes.
    ''' </summary>
    Public UnitBTRPlus As Integer
    Public LastAcqTime As Long ' ultimo tempo di acquisizione 
    ''' <summary>
    ''' Reset to 0 by OpenComm after a successful open.
    ''' </summary>
    Public Tentativi As Integer
    ''' <summary>
    ''' Field separator placed between the columns of every header and data row; SalvaSetup stores
    ''' ";" when it is empty, and ReadSetup reads it back from the last line of setup.dat.
    ''' </summary>
    Public Tabulatore As String

    'Variabili usate dal Data Logger
    Public BytesLetti As Integer

    'Variabili usate per il Data plotting dei Dati 
    Public ManometroRF As String
    ''' <summary>
    ''' Only slot 1 is updated in this module; DisplayMaxMin prints slots 1 to NumGraf, so NumGraf
    ''' may not exceed 11.
    ''' </summary>
    Public MaxValues(11) As Double
    Public MinValues(11) As Double
    ''' <summary>
    ''' Colour of the max/min annotation for series n, read at slot n by DisplayMaxMin.
    ''' </summary>
    Public Colori(11) As Color


    'Variabili usate  per il blocco dell' acquisizione dati
    Public Lingua As Integer
    ''' <summary>
    ''' Number of max/min labels DisplayMaxMin draws; OnStop sets it to 1.
    ''' </summary>
    Public NumGraf As Integer
    ''' <summary>
    ''' Save interval in ms set by SelTempoAcqui: -1 for Manual, which makes SalvaInFile return at
    ''' once, and 0 for Max, which makes every SalvaInFile call save.
    ''' </summary>
    Public TempoAcqui As Long
#End Region

    ''' <summary>
    ''' Opens lpFile with the system's handler, xdg-open. ShellExec passes 0 as owner window and
    ''' empty parameters and directory, and discards the return value.
    ''' </summary>
    Private Function ShellExecute(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
        ' Backslashes in the path become the platform's separator, and the path is wrapped in
        ' double quotes so a name with spaces reaches xdg-open as one argument.
        Process.Start("xdg-open", """" & lpFile.Replace("\", IO.Path.DirectorySeparatorChar) & """")
        Return 0
    End Function

    ''' <summary>
    ''' Milliseconds since system start, in a Long that does not wrap; this module only uses
    ''' differences between two readings.
    ''' </summary>
    Public Function GetTickCount() As Long
        ' Dividing by ticks per millisecond turns the raw timestamp into milliseconds: with a
        ' frequency of 10,000,000 per second, Frequency \ 1000 is 10,000, so a timestamp of
        ' 25,000,000 reads as 2,500 ms.
        Return Stopwatch.GetTimestamp() \ (Stopwatch.Frequency \ 1000)
    End Function

    Public Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long

    ''' <summary>
    ''' strAction and showAction are passed on, but ShellExecute uses only lpFile, so the file opens
    ''' with its default handler whatever action is asked.
    ''' </summary>
    Public Sub ShellExec(ByRef strFile As String, ByRef strAction As String, ByRef showAction As Int32)
        ShellExecute(0, strAction, strFile, "", "", showAction)
    End Sub
    ''' <summary>
    ''' Language codes read by Lingua_F2 and InitFileProva: 1 Italian, 2 English, 3 Spanish.
    ''' </summary>
    Sub Italiano()
        Lingua = 1
    End Sub
    Sub Inglese()
        Lingua = 2
    End Sub
    Sub Spagnolo()
        Lingua = 3
    End Sub

    ''' <summary>
    ''' Rewrites the captions of Form2 and the graph for Lingua; any value other than 2 or 3, 0
    ''' included, gets the Italian texts. The same controls appear in every branch, so a new caption
    ''' must be added to all three.
    ''' </summary>
    Sub Lingua_F2()
        Select Case Lingua
            Case 3
                Form2.Label1.Text = "Valor"
                Form2.Label4.Text = "Instrumento"
                Form2.Frame1.Text = "Unidad de medida"
                Form2.Frame4.Text = "Comandos remotos"
                Form2.Frame5.Text = "Resolución"
                Form2.Frame6.Text = "Cero"
                Form2.Frame7.Text = "Pico pos."
                Form2.Frame3.Text = "Pico neg."
                Form2.Frame8.Text = "Comunicación serie"
                Form2.Frame9.Text = "Registrador"
                Form2.Label6.Text = "Período de Adquisición"
                Form2.Label8.Text = "Duración del muestreo"
                Form2.Label9.Text = "Tiempo residual"
                Form2.Label10.Text = "Segundos"
                Form2.Label11.Text = "Minutos"
                Form2.Label12.Text = "Horas"
                Form2.Label14.Text = "%"
                Form2.Label15.Text = "Nombre Archivo"
                Form2.Button2.Text = "Cargar curva"
                Form2.AxNTGraph1.XLabel = "Tiempo (s)"
                Form2.AxNTGraph1.Caption = "Gráfica"
                Form2.GroupBox1.Text = "Gráfica"
                Form2.Button4.Text = "Guardar Gráfica"
                Form2.Button5.Text = "Imprimir Gráfica"
                Form2.Sfoglia.Text = "Ver"
                Form2.Label17.Text = "Carpeta datos"
                Form2.Label19.Text = "CSV file field separator"
                Form2.Button50.Text = "Punto de Guardado"

            ' The colon puts the first assignment of each branch on the Case line itself.
            Case 2 : Form2.Label1.Text = "Value"
                Form2.Label4.Text = "Instrument"
                Form2.Frame1.Text = "Measurements Unit"
                Form2.Frame4.Text = "Remote commands"
                Form2.Frame5.Text = "Resolution"
                Form2.Frame6.Text = "Zero"
                Form2.Frame7.Text = "Pos. Peak"
                Form2.Frame3.Text = "Neg. Peak"
                Form2.Frame8.Text = "Serial Communication"
                Form2.Frame9.Text = "Data Logger"
                Form2.Label6.Text = "Acquisition time"
                Form2.Label8.Text = "Acquisition duration"
                Form2.Label9.Text = "Residual time"
                Form2.Label10.Text = "Seconds"
                Form2.Label11.Text = "Minutes"
                Form2.Label12.Text = "Hours"
                Form2.Label14.Text = "%"
                Form2.Label15.Text = "File Name"
                Form2.Button2.Text = "Load curve"
                Form2.AxNTGraph1.XLabel = "Time (s)"
                Form2.AxNTGraph1.Caption = "Graph"
                Form2.GroupBox1.Text = "Graph"
                Form2.Button4.Text = "Save Graph"
                Form2.Button5.Text = "Print Graph"
                Form2.Sfoglia.Text = "Browse"
                Form2.Label17.Text = "Data Folder"
                Form2.Label19.Text = "CSV file field separator"
                Form2.Button50.Text = "Save Point"

            ' Also reached when Lingua has not been read yet or holds an unknown value.
            Case Else : Form2.Label1.Text = "Valore"
                Form2.Label4.Text = "Strumento"
                Form2.Frame1.Text = "Unità di Misura"
                Form2.Frame4.Text = "Comandi remoti"
                Form2.Frame5.Text = "Risoluzione"
                Form2.Frame6.Text = "Zero"
                Form2.Frame7.Text = "Picco Pos."
                Form2.Frame3.Text = "Picco Neg."
                Form2.Frame8.Text = "Comunicazione Seriale"
                Form2.Frame9.Text = "Data Logger"
                Form2.Label6.Text = "Tempo acquisizione"
                Form2.Label8.Text = "Durata acquisizione"
                Form2.Label9.Text = "Tempo residuo"
                Form2.Label10.Text = "Secondi"
                Form2.Label11.Text = "Minuti"
                Form2.Label12.Text = "Ore"
                Form2.Label14.Text = "%"
                Form2.Label15.Text = "Nome File"
                Form2.Button2.Text = "Carica Curva"
                Form2.AxNTGraph1.XLabel = "Tempo (s)"
                Form2.AxNTGraph1.Caption = "Grafico"
                Form2.GroupBox1.Text = "Grafico"
                Form2.Button4.Text = "Salva Grafico"
                Form2.Button5.Text = "Stampa Grafico"
                Form2.Sfoglia.Text = "Sfoglia"
                Form2.Label17.Text = "Cartella Dati"
                Form2.Label19.Text = "Separatore di campi CSV"
                Form2.Button50.Text = "Salva Punto"

        End Select
    End Sub
    ''' <summary>
    ''' Sets the captions of the five unit buttons for the instrument named in cbo_ComStrum, and in
    ''' most branches enables them; button names do not match their captions, and the order differs
    ''' by instrument. For codes 0 to 4, Unit picks the caption of Com_psi, Com_MPa, Com_kPa,
    ''' Com_bar and Com_mbar in that order, so both lists must change together. Instruments not
    ''' named here lose all captions and get a torque radio button instead.
    ''' </summary>
    Sub UnitaMisura()
        ' A BTR2 chooses its unit from ComboBox1, so the buttons are disabled first and the combo
        ' enabled afterwards; the other order would leave the combo off. The button captions stay
        ' as they were.
        If Form2.cbo_ComStrum.Text = "BTR2" Then
            KeyMeasure_disabled()
            Form2.ComboBox1.Enabled = True
        ElseIf Form2.cbo_ComStrum.Text = "DFI" Or Form2.cbo_ComStrum.Text = "DFIF" Or _
        Form2.cbo_ComStrum.Text = "DNA" Or Form2.cbo_ComStrum.Text = "DFX" Or Form2.cbo_ComStrum.Text = "DFXFast" Then
            Form2.Com_mbar.Text = "kg"
            Form2.Com_bar.Text = "t"
            Form2.Com_kPa.Text = "N"
            Form2.Com_MPa.Text = "daN"
            Form2.Com_psi.Text = "kN"
            KeyMeasure_enabled()
        ElseIf Form2.cbo_ComStrum.Text = "DFP" Then
            Form2.Com_mbar.Text = "kN"
            Form2.Com_bar.Text = "daN"
            Form2.Com_kPa.Text = "t"
            Form2.Com_MPa.Text = "kg"
            Form2.Com_psi.Text = "bar"
            KeyMeasure_enabled()
        ElseIf Form2.cbo_ComStrum.Text = "LabDMM" Or Form2.cbo_ComStrum.Text = "BIT02" Or Form2.cbo_ComStrum.Text = "BIT02B" Or Form2.cbo_ComStrum.Text = "PGE" Then
            Form2.Com_mbar.Text = "mbar"
            Form2.Com_bar.Text = "bar"
            Form2.Com_kPa.Text = "kPa"
            ' Speciale 3 swaps MPa for kg/cm2, matching case 1 of Unit.
            If Speciale = 3 Then
                Form2.Com_MPa.Text = "kg/cm2"
            Else
                Form2.Com_MPa.Text = "MPa"
            End If
            Form2.Com_psi.Text = "psi"
            KeyMeasure_enabled()
        ElseIf Form2.cbo_ComStrum.Text = ManometroRF Then
            Form2.Com_mbar.Text = "kPa"
            Form2.Com_bar.Text = "MPa"
            Form2.Com_kPa.Text = "psi"
            Form2.Com_MPa.Text = "mbar"
            Form2.Com_psi.Text = "bar"
            KeyMeasure_enabled()
        ElseIf Form2.cbo_ComStrum.Text = "DFW2" Then
            Form2.Com_mbar.Text = "lb"
            Form2.Com_bar.Text = "t"
            Form2.Com_kPa.Text = "N"
            Form2.Com_MPa.Text = "daN"
            Form2.Com_psi.Text = "kg"
            KeyMeasure_enabled()
        Else
            ' Unlisted instruments get blank, disabled unit buttons.
            Form2.Com_mbar.Text = ""
            Form2.Com_bar.Text = ""
            Form2.Com_kPa.Text = ""
            Form2.Com_MPa.Text = ""
            Form2.Com_psi.Text = ""

            ' TorqueUnit 0 and 1 pick the first two radio buttons; every other value, negative
            ' included, picks the third.
            If TorqueUnit = 0 Then
                Form2.RadioButton1.Checked = True
                Form2.RadioButton2.Checked = False
                Form2.RadioButton3.Checked = False
            ElseIf TorqueUnit = 1 Then
                Form2.RadioButton1.Checked = False
                Form2.RadioButton2.Checked = True
                Form2.RadioButton3.Checked = False
            Else
                Form2.RadioButton1.Checked = False
                Form2.RadioButton2.Checked = False
                Form2.RadioButton3.Checked = True
            End If

            KeyMeasure_disabled()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the BTR2 and the fallback branch of UnitaMisura; it also disables ComboBox1, which
    ''' the BTR2 branch turns back on.
    ''' </summary>
    Private Sub KeyMeasure_disabled()
        Form2.Com_mbar.Enabled = False
        Form2.Com_bar.Enabled = False
        Form2.Com_kPa.Enabled = False
        Form2.Com_MPa.Enabled = False
        Form2.Com_psi.Enabled = False
        Form2.ComboBox1.Enabled = False
    End Sub
    ''' <summary>
    ''' ComboBox1 stays disabled here; only the BTR2 branch enables it.
    ''' </summary>
    Private Sub KeyMeasure_enabled()
        Form2.Com_mbar.Enabled = True
        Form2.Com_bar.Enabled = True
        Form2.Com_kPa.Enabled = True
        Form2.Com_MPa.Enabled = True
        Form2.Com_psi.Enabled = True
        Form2.ComboBox1.Enabled = False
    End Sub
    ''' <summary>
    ''' Widens the graph axes so a new point stays visible, but only while the auto-scale box
    ''' CheckBox1 is checked. Each bound moves at most once per call, so a point far outside may
    ''' need several calls: with FSX = 10 a time of 25 gives FSX = 20, still short. SetRange runs
    ''' only when a bound changed, and each changed bound is shown in its text box.
    ''' </summary>
    Sub CheckFS(ByVal Tempo As Double, ByVal value As Double)
        Dim RangeAggiornato As Boolean
        If Form2.CheckBox1.Checked Then

            RangeAggiornato = False

            ' controllo la X di Test
            If Tempo > FSX Then
                ' Doubling keeps the origin ORX where it is: FSX = 10 and Tempo = 10.5 give FSX =
                ' 20.
                FSX = FSX * 2
                RangeAggiornato = True
                Form2.TextBox1.Text = FormatValue(FSX, -1)
            End If

            ' controllo i valori di Test sull´asse Y
            If value > FSY Then ' sono fuori verso l´alto
                ' From a zero top the new top is twice the value: value 3 gives FSY = 6.
                If FSY = 0 Then
                    FSY = value * 2
                ElseIf FSY > 0 Then
                    ' A positive top is doubled: FSY = 5 and value = 7 give 10.
                    FSY = FSY * 2
                Else
                    ' A negative top moves up by twice the value's magnitude: FSY = -4 and value =
                    ' -2 give 0; FSY = -4 and value = 1 give -2.
                    If (value > 0) Then FSY = FSY + value * 2
                    If (value < 0) Then FSY = FSY + (-value) * 2
                End If
                RangeAggiornato = True
                Form2.TextBox3.Text = FormatValue(FSY, -1)
            End If

            ' Worked cases for the bottom: value -3 with ORY = 0 gives -6; ORY = 5 with value 2
            ' gives 1; ORY = 5 with value -1 gives 3; ORY = -5 with value -8 gives -10.
            If value < ORY Then ' sono fuori verso il basso
                If ORY = 0 Then
                    ORY = value * 2
                ElseIf ORY > 0 Then ' se il bordo inferiore è positivo
                    If value > 0 Then
                        ORY = ORY - value * 2
                    Else
                        ORY = ORY + value * 2
                    End If
                Else
                    ORY = ORY * 2
                End If
                RangeAggiornato = True
                Form2.TextBox2.Text = FormatValue(ORY, -1)
            End If

            ' One SetRange call applies every bound changed above.
            If RangeAggiornato Then
                Form2.AxNTGraph1.SetRange(ORX, FSX, ORY, FSY)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Plots only the newest buffered value at the current elapsed time and writes nothing to disk;
    ''' it does nothing unless Option1 is checked and the buffer holds at least one value. OnStop
    ''' can later write the whole buffer as rows.
    ''' </summary>
    Sub SalvaInFileDFXFast()

        Dim time1 As Double

        If Form2.Option1.Checked <> True Then Exit Sub

        ' controllare se l´acquisizione differenziale e´ terminata
        If pacchetti = 0 Then
            Exit Sub
        Else
            ' time1 is the time plotted, so CheckFS widens FSX as the run goes on.
            time1 = (GetTickCount - TimeSave) / 1000
            ' pacchetti = 0 was ruled out above, so the index is never -1.
            CheckFS(time1, ValoriAcq(pacchetti - 1))
            Form2.AxNTGraph1.PlotXY(time1, ValoriAcq(pacchetti - 1), 1)
        End If

    End Sub

    ''' <summary>
    ''' Takes one sample now, whatever the interval: reads the value shown in txt_valore, updates
    ''' max and min, appends value and time to prova.txt in the program folder, plots the point,
    ''' and, when a file name is set, appends number, value and time to that file. SalvaInFile calls
    ''' it once the interval has passed.
    ''' </summary>
    Sub ForzaSalva()

        Dim time1, Valoreacq As Double
        Dim nFileSalva As Short
        Dim mystr, tempomis, StringaResult As String
        Dim LeggiTempoStr As String

#Region "Calcolare tempo di acquisizione"

        ' Val reads digits with '.' as decimal mark and stops at the first other character, so
        ' "12.5 kN" gives 12.5 and "12,5" gives 12.
        Valoreacq = Val(Form2.txt_valore.Text)

        ' Elapsed seconds since TimeSave: 12345 ms gives 12.345, written with three decimals as
        ' "12.345".
        time1 = (GetTickCount - TimeSave) / 1000
        tempomis = FormatValue(time1, 3)
        ' The first sample of a run (Contatore = 0) seeds both extremes, so values left from an
        ' earlier run are dropped.
        If Contatore = 0 Then
            MaxValues(1) = Valoreacq
            MinValues(1) = Valoreacq
        Else
            If MaxValues(1) < Valoreacq Then
                MaxValues(1) = Valoreacq
            End If
            If MinValues(1) > Valoreacq Then
                MinValues(1) = Valoreacq
            End If

        End If
        mystr = FormatValue(Valoreacq, -1)
        nFileSalva = FreeFile()
        ' The file is opened in Append mode and closed for every sample, so each row is on disk at
        ' once.
        FileOpen(nFileSalva, My.Application.Info.DirectoryPath & "\" & "prova.txt", OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)
        ' prova.txt gets value and time only, with no sample number; AzzeraDL empties it at the
        ' start of a log.
        PrintLine(nFileSalva, mystr & Tabulatore & tempomis)
        FileClose(nFileSalva)
        ' Str puts a leading space before non-negative numbers, so sample 5 appears as " 5" in the
        ' first column.
        LeggiTempoStr = Str(Contatore)
        StringaResult = LeggiTempoStr & Tabulatore & mystr & Tabulatore & tempomis

        ' CheckFS runs before PlotXY so the range already covers the new point when it is drawn.
        Call CheckFS(time1, Valoreacq)
        Form2.AxNTGraph1.PlotXY(time1, Valoreacq, 1)
#End Region

        ' Incremented after the row text was built, so the first row of a run is numbered 0.
        Contatore = Contatore + 1
        ' The next interval counts from this save, not from the planned time, so a late call
        ' shifts every later sample too.
        BaseTempo = GetTickCount
        ' Without a file name only prova.txt and the graph get the sample; Contatore and BaseTempo
        ' have already advanced.
        If Form2.Txt_NomeFile.Text = "" Then Exit Sub

        Dim myname As String = Form2.Txt_NomeFile.Text & ".txt"
        nFileSalva = FreeFile()
        FileOpen(nFileSalva, FolderData & "\" & myname, OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)
        ' The row joins number, value and time with Tabulatore, matching the column titles
        ' InitFileProva writes.
        PrintLine(nFileSalva, StringaResult)
        FileClose(nFileSalva)


    End Sub

    ''' <summary>
    ''' Returns at once for Manual (TempoAcqui &lt; 0) or when Option1 is off, otherwise saves once
    ''' the interval has passed. With TempoAcqui = 500 and BaseTempo = 10000, a call at 10499 does
    ''' nothing and one at 10500 saves.
    ''' </summary>
    Sub SalvaInFile()

        If TempoAcqui < 0 Then Exit Sub
        ' controllare se il trigger è attivo 
        If Form2.Option1.Checked <> True Then Exit Sub
        ' controllare se è il momento di salvare
        If GetTickCount - BaseTempo >= TempoAcqui Then
            ForzaSalva()
        End If

    End Sub

    ''' <summary>
    ''' Turns the named .txt in FolderData into a .csv whose decimal marks follow the current
    ''' culture, by way of a .tmp file.
    ''' </summary>
    Sub EsportaCSV()
        Dim mydata As String
        Dim myfilecsv As String
        Dim myfiletxt As String
        Dim myfiletmp As String


        ' With no file name it returns before the label fine, so in ModoAuto the program stays
        ' open in that case.
        If Form2.Txt_NomeFile.Text = "" Then Exit Sub


        ' cancellare l´eventuale file csv che fa un crash dure il rename
        ' controllare che il file csv non esista (i txt li cancello tutti)

        myfilecsv = FolderData & "\" & Form2.Txt_NomeFile.Text & ".csv"
        ' All three paths share the folder and base name, differing only in extension.
        myfiletxt = FolderData & "\" & Form2.Txt_NomeFile.Text & ".txt"
        myfiletmp = FolderData & "\" & Form2.Txt_NomeFile.Text & ".tmp"

        ' The .txt is copied to .tmp with every decimal mark set to the current culture's
        ' separator. The .tmp then takes the place of the .csv. An error here renames nothing.
        On Error GoTo fine
        Call CreaGraficoDat(myfiletxt, myfiletmp)
        On Error GoTo rinomina
        ' DeleteFile throws when no earlier .csv exists, which is the normal case on a first
        ' export, and the error jumps straight to the rename.
        FileIO.FileSystem.DeleteFile(myfilecsv)
rinomina:
        ' RenameFile takes a bare new name, so only the name with .csv is passed and the file
        ' stays in FolderData.
        myfilecsv = Form2.Txt_NomeFile.Text & ".csv"
        FileIO.FileSystem.RenameFile(myfiletmp, myfilecsv)

fine:
        ' Success and errors both reach fine, so the program closes whether or not the export
        ' worked.
        If ModoAuto Then
            Form2.Close()
            End
        End If

    End Sub

    ''' <summary>
    ''' Restores the stopped state of the controls and, when InitPhase is 0, writes any DFXFast
    ''' buffer to the named file, labels max and min on the graph and, in ModoAuto, exports the CSV.
    ''' </summary>
    Sub OnStop()
        Form2.Option1.Checked = False
        Form2.Option2.Checked = True
        Form2.Cbo_TimeAcqui.Enabled = True
        Form2.Cbo_NumAcqui.Enabled = True
        Form2.Cbo_Minuti.Enabled = True
        Form2.Cbo_Ore.Enabled = True
        Form2.Txt_NomeFile.Enabled = True
        Form2.EndTime.Text = FormatValue(0, 0)
        Form2.Button2.Enabled = True
        Form2.Button3.Enabled = True
        Form2.Button6.Enabled = True
        ' Returns before touching files or the graph, so only the controls change.
        If InitPhase <> 0 Then Exit Sub

        ' The buffer is replayed only for DFXFast at the Max interval (TempoAcqui = 0), with
        ' samples present and a file name set; the name check also means InitFileProva opens
        ' nFile.
        If Strumento = "DFXFast" And pacchetti > 0 And TempoAcqui = 0 And Form2.Txt_NomeFile.Text <> "" Then

            Dim TotalTime As Double
            Dim i As Integer
            Dim write_stra, acq_num_stra, time_stra As String
            Dim write1_stra As String

            ' Seconds per sample, assuming even spacing: samples spanning 2000 ms with pacchetti =
            ' 400 give 0.005 s, so sample 100 sits at 0.5 s.
            TotalTime = (LastAcqTime - TimeSave) / (pacchetti * 1000)
            ' InitFileProva opens the file in Output mode and rewrites the header, so any earlier
            ' rows are replaced by the full buffer; InitGraph(True) clears the plot first.
            Call InitFileProva()
            Call InitGraph(True)
            For i = 0 To pacchetti - 1

                acq_num_stra = Str(i)
                write_stra = Val(ValoriAcq(i))

                ' Same seeding as in ForzaSalva: sample 0 sets both extremes.
                If i = 0 Then
                    MaxValues(1) = ValoriAcq(i)
                    MinValues(1) = ValoriAcq(i)
                Else
                    If MaxValues(1) < ValoriAcq(i) Then
                        MaxValues(1) = ValoriAcq(i)
                    End If
                    If MinValues(1) > ValoriAcq(i) Then
                        MinValues(1) = ValoriAcq(i)
                    End If
                End If

                ' Widening the axes before each point lets the whole buffer fit, one doubling per
                ' point at most.
                Call CheckFS(TotalTime * i, ValoriAcq(i))

                Form2.AxNTGraph1.PlotXY(TotalTime * i, ValoriAcq(i), 1)
                time_stra = FormatValue(TotalTime * i, 3)

                write1_stra = acq_num_stra & Tabulatore & write_stra & Tabulatore & time_stra
                ' Writes through the nFile left open by InitFileProva; the file is closed only
                ' after the last row.
                PrintLine(nFile, write1_stra)
            Next i
            FileClose(nFile)
        End If

        ' One series, so DisplayMaxMin draws a single label from slot 1.
        NumGraf = 1
        Call DisplayMaxMin()

        If ModoAuto Then
            EsportaCSV()
        End If

    End Sub

    ''' <summary>
    ''' Replaces all graph annotations with one max/min label per series, stacked down from the top
    ''' left of the plot. Deleting from the highest index down keeps each remaining index valid
    ''' while the list shrinks.
    ''' </summary>
    Sub DisplayMaxMin()
        Dim contanno As Integer

        For contanno = Form2.AxNTGraph1.AnnoCount - 1 To 0 Step -1
            Form2.AxNTGraph1.DeleteAnnotation(CShort(contanno))
        Next
        ' Each label sits 15/285, that is 1/19 of the Y span, below the previous one, starting one
        ' step below FSY: with FSY = 100 and ORY = 0, label 1 is at about 94.7 and label 2 at
        ' about 89.5.
        For contanno = 1 To NumGraf
            Form2.AxNTGraph1.AddAnnotation()
            Form2.AxNTGraph1.AnnoLabelCaption = " Max :" & MaxValues(contanno).ToString & "  Min :" & MinValues(contanno).ToString
            Form2.AxNTGraph1.AnnoLabelX = ORX
            Form2.AxNTGraph1.AnnoLabelY = FSY - (FSY - ORY) * 15 * contanno / 285
            Form2.AxNTGraph1.AnnoLabelColor = Colori(contanno)
            Form2.AxNTGraph1.AnnoLabelBkColor = Form2.AxNTGraph1.PlotAreaColor
        Next contanno

    End Sub

    ''' <summary>
    ''' Reopens the port with the settings from Form2; closing first lets a new baud rate or port
    ''' take effect. After a successful open the receive state is reset; an error jumps to open_fail
    ''' and leaves that state as it was.
    ''' </summary>
    Sub OpenComm()
        '*******************************************************************************************
        '      FUNZIONE : 1) Apre la porta seriale del calcolatore                                 *
        '                                                                                          *
        '                 2) Resetto il seguente valore:                                           *
        '                       FL_POSTTX=FALSE                                                    *
        '                       BufferRx=""                                                        *
        '                       RxbufferintPtr=0
        '                       STATOCOMM=0
        '                       Tentativi=0                                                        *
        '                                                                                          *
        '******************************************************************************************


        If Form2.MsComm1.IsOpen Then Form2.MsComm1.Close()
        ' Close has just run, so this block runs unless the port stayed open.
        If Not Form2.MsComm1.IsOpen Then
            'Imposto la porta seriale
            Form2.MsComm1.StopBits = System.IO.Ports.StopBits.One
            Form2.MsComm1.Parity = System.IO.Ports.Parity.None
            Form2.MsComm1.DataBits = 8
            ' An index outside 0 to 4, such as -1 with nothing chosen, keeps the port's previous
            ' baud rate.
            Select Case Form2.cbo_Settings.SelectedIndex
                Case 0 : Form2.MsComm1.BaudRate = 4800
                Case 1 : Form2.MsComm1.BaudRate = 9600
                Case 2 : Form2.MsComm1.BaudRate = 19200
                Case 3 : Form2.MsComm1.BaudRate = 38400
                Case 4 : Form2.MsComm1.BaudRate = 76800
            End Select

            Dim Porta As String = Form2.Cbo_COM.Text
            ' Cbo_COM holds the port number only: "3" becomes "COM3".
            Form2.MsComm1.PortName = "COM" + Porta


            'apro la porta seriale
            On Error GoTo open_fail
            ' From here any error, in the open or in the settings below, jumps to open_fail, so
            ' the reset lines run only if every step succeeds.
            Form2.MsComm1.Open()

            'imposto gli handshake a off
            Form2.MsComm1.Handshake = System.IO.Ports.Handshake.None
            Form2.MsComm1.DiscardInBuffer()

            Form2.MsComm1.DtrEnable = True 'genera un errore
            Form2.MsComm1.RtsEnable = True 'con il Lab DMM 
            BufferRx = ""
            RxBufferIntPtr = 0
            fl_postTx = False
            StatoComm = 0
            Tentativi = 0
        End If
' Shared exit for success and failure; afterwards only MsComm1.IsOpen tells them apart.
open_fail:
    End Sub

    ''' <summary>
    ''' Writes setup.dat in the program folder, one value per line in a fixed order that ReadSetup
    ''' reads back line for line; moving, removing or inserting a line shifts every later value.
    ''' Output mode replaces the whole file each time.
    ''' </summary>
    Sub SalvaSetup()
        Dim filename As String
        Dim nfile As Short

        'aggiorno le variabili prima di scriverle
        TempoDiAcq = Form2.Cbo_TimeAcqui.SelectedIndex
        DurataAcqSecondi = Form2.Cbo_NumAcqui.SelectedIndex
        DurataAcqMinuti = Form2.Cbo_Minuti.SelectedIndex
        DurataAcqOre = Form2.Cbo_Ore.SelectedIndex

        ' Indices, not values, are stored for baud rate, instrument and port, so reordering those
        ' combos changes the meaning of saved files.
        BaudRate = Form2.cbo_Settings.SelectedIndex
        StrumentoUsato = Form2.cbo_ComStrum.SelectedIndex
        Canale = Form2.Cbo_COM.SelectedIndex

        filename = "\setup.dat"
        nfile = FreeFile()
        FileOpen(nfile, My.Application.Info.DirectoryPath & filename, OpenMode.Output, OpenAccess.Default, OpenShare.Shared, -1)
        ' Scrivere i dati nel file
        PrintLine(nfile, StrumentoUsato)
        PrintLine(nfile, BaudRate)
        PrintLine(nfile, Canale)

        PrintLine(nfile, TempoDiAcq)
        PrintLine(nfile, DurataAcqSecondi)
        PrintLine(nfile, DurataAcqMinuti)
        PrintLine(nfile, DurataAcqOre)

        PrintLine(nfile, Lingua)
        PrintLine(nfile, FSY)
        PrintLine(nfile, FSX)
        PrintLine(nfile, ORY)
        ' Written as the Boolean text that CBool turns back into the checkbox state in ReadSetup.
        PrintLine(nfile, Form2.CheckBox1.Checked) ' auto scale
        PrintLine(nfile, ORX)
        PrintLine(nfile, Speciale)
        PrintLine(nfile, FolderData)
        PrintLine(nfile, TorqueUnit)
        'da qui in poi nuove linee non devo influire sulle precedenti
        ' An empty separator is written, and kept in memory, as ";".
        If Tabulatore = "" Then Tabulatore = ";"
        ' Tabulatore is the last line, matching the final ReadLine in ReadSetup.
        PrintLine(nfile, Tabulatore)


        ' Chiudere il file
        FileClose(nfile)

    End Sub

    ''' <summary>
    ''' Reads setup.dat back in the order SalvaSetup wrote it, converting each line to the field's
    ''' type as it is assigned, then fixes up FolderData. The list subs select the indices loaded
    ''' here, so they show the saved setup only if this runs first. A missing file makes the
    ''' StreamReader constructor throw.
    ''' </summary>
    Sub ReadSetup()
        Dim mystring As String
        Dim wrongdatafolder As Boolean

        Using MyFile As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "\Setup.dat")

            mystring = MyFile.ReadLine
            StrumentoUsato = mystring
            mystring = MyFile.ReadLine
            BaudRate = mystring
            mystring = MyFile.ReadLine
            Canale = mystring

            mystring = MyFile.ReadLine
            TempoDiAcq = mystring
            mystring = MyFile.ReadLine
            DurataAcqSecondi = mystring
            mystring = MyFile.ReadLine
            DurataAcqMinuti = mystring
            mystring = MyFile.ReadLine
            DurataAcqOre = mystring

            mystring = MyFile.ReadLine
            'da qualche tempo lo scrivo per errore come una stringa
            Lingua = mystring
            mystring = MyFile.ReadLine
            FSY = mystring
            mystring = MyFile.ReadLine
            FSX = mystring
            mystring = MyFile.ReadLine
            ORY = mystring
            ' The checkbox is set straight from the file rather than through a module field.
            Form2.CheckBox1.Checked = CBool(MyFile.ReadLine) 'auto recalibration
            mystring = MyFile.ReadLine
            ORX = mystring
            mystring = MyFile.ReadLine
            Speciale = mystring
            FolderData = MyFile.ReadLine

            'in Debug sempre VB98_NET sbaglio sicuro il directory
            wrongdatafolder = False
            ' A stored path containing "VB98_NET", or an empty one, is replaced by the Dati folder
            ' beside the program.
            If FolderData.Contains("VB98_NET") Then wrongdatafolder = True
            If FolderData = "" Then wrongdatafolder = True
            If wrongdatafolder Then FolderData = My.Application.Info.DirectoryPath + "\Dati"

            mystring = MyFile.ReadLine
            ' CInt throws on text that is not a number, so this line must hold an integer.
            TorqueUnit = CInt(mystring)
            Tabulatore = MyFile.ReadLine

        End Using

    End Sub

    ''' <summary>
    ''' Creates or truncates the named .txt in FolderData and writes its header: instrument, file
    ''' name, start time and date, and column titles with the unit from Txt_UM1, in the language of
    ''' Lingua. The file stays open under nFile for the caller to add rows and close. With no name
    ''' it opens nothing; with Lingua outside 1 to 3 only the first two lines are written.
    ''' </summary>
    Sub InitFileProva()

        Dim mystr, fname As String
        '**********************************Inserimento ora e data di avvio 
        If Form2.Txt_NomeFile.Text = "" Then Exit Sub
        fname = Form2.Txt_NomeFile.Text & ".txt"
        nFile = FreeFile()

        ' Output mode starts the file empty, so reusing a name overwrites the earlier log.
        FileOpen(nFile, FolderData & "\" & fname, OpenMode.Output, OpenAccess.Default, OpenShare.Shared, -1)

        mystr = "DataLogger : " + Form2.cbo_ComStrum.Text
        PrintLine(nFile, mystr)

        mystr = Form2.Txt_NomeFile.Text
        PrintLine(nFile, mystr)


        If Lingua = 1 Then

            mystr = "Ora e Data di Inizio: " & OraInizio & Tabulatore & DataInizio & Tabulatore
            PrintLine(nFile, mystr)

            ' The three column titles match the row layout of number, value and time written by
            ' ForzaSalva and OnStop.
            mystr = "N°" & Tabulatore & "Valore (" & Form2.Txt_UM1.Text & ")" & Tabulatore & "Tempo (s)" & Tabulatore
            PrintLine(nFile, mystr)

        ElseIf Lingua = 2 Then

            mystr = "Starting Time and Date : " & Tabulatore & OraInizio & Tabulatore & DataInizio & Tabulatore
            PrintLine(nFile, mystr)

            mystr = "N°" & Tabulatore & "Value (" & Form2.Txt_UM1.Text & ")" & Tabulatore & "Time (s)" & Tabulatore
            PrintLine(nFile, mystr)

        ElseIf Lingua = 3 Then

            mystr = "Hora y fecha de inicio : " & Tabulatore & OraInizio & Tabulatore & DataInizio & Tabulatore
            PrintLine(nFile, mystr)

            mystr = "N°" & Tabulatore & "Valor (" & Form2.Txt_UM1.Text & ")" & Tabulatore & "Tiempo (s)" & Tabulatore
            PrintLine(nFile, mystr)

        End If

    End Sub

    ''' <summary>
    ''' Starts a new log: empties prova.txt, stamps the start time and date, writes the header of
    ''' the named file and closes it, so later ForzaSalva calls append rows below the header.
    ''' </summary>
    Sub AzzeraDL()
        nFile = FreeFile()
        FileOpen(nFile, My.Application.Info.DirectoryPath & "\prova.txt", OpenMode.Output, OpenAccess.Default, OpenShare.Shared, -1)
        FileClose(nFile)
        ' TimeOfDay and Today become strings in the current culture's format before InitFileProva
        ' writes them.
        OraInizio = TimeOfDay
        DataInizio = Today
        InitFileProva()
        FileClose(nFile)
    End Sub

    ''' <summary>
    ''' Needs SelSecondi, SelMinuti and SelOre to have run, since it only adds their results,
    ''' already in seconds. With 30 s, 10 min and 2 h chosen, Secondi = 30, Minuti = 600 and Ore =
    ''' 7200, so TimeTest = 7830 × 1000 = 7,830,000 ms. EndTime is set to the text "100" whatever
    ''' the times.
    ''' </summary>
    Sub TempoProva()
        '********************************************************************************************
        '      FUNZIONE : Prende i valori di Ore , minuti e secondi dalle              *
        '                 corrispondenti combo e li moltiplica per 1000 per trovare Timetest        *
        '                 p.e. se sono selezionate 3 ore e 12 minuti il tempo è dato da:            *
        '                 Timetest=(3x60x60x1000)+(12x60x1000)=14.400.000mseconds                   *
        '                                                                                           *
        '********************************************************************************************

        TimeTest = (Secondi + Minuti + Ore) * 1000
        ' Converti valore della test per essere visualizzato nel campo finestra
        Form2.EndTime.Text = "100"
    End Sub

    ''' <summary>
    ''' Item positions are the indices SelTempoAcqui maps to milliseconds, so adding, removing or
    ''' moving an entry needs the same change there. Items are appended, so a second call lists
    ''' every entry twice.
    ''' </summary>
    Sub TimeAcquiList()
        Form2.Cbo_TimeAcqui.Items.Add(" Manual  ")
        Form2.Cbo_TimeAcqui.Items.Add("   Max   ")
        Form2.Cbo_TimeAcqui.Items.Add(" 0.05sec ")
        Form2.Cbo_TimeAcqui.Items.Add(" 0.1 sec ")
        Form2.Cbo_TimeAcqui.Items.Add(" 0.2 sec ")
        Form2.Cbo_TimeAcqui.Items.Add(" 0.3 sec ")
        Form2.Cbo_TimeAcqui.Items.Add(" 0.5 sec ")
        Form2.Cbo_TimeAcqui.Items.Add("  1 sec  ")
        Form2.Cbo_TimeAcqui.Items.Add("  5 sec  ")
        Form2.Cbo_TimeAcqui.Items.Add(" 10 sec  ")
        Form2.Cbo_TimeAcqui.Items.Add(" 15 sec  ")
        Form2.Cbo_TimeAcqui.Items.Add(" 30 sec  ")
        Form2.Cbo_TimeAcqui.Items.Add("  1 min  ")
        Form2.Cbo_TimeAcqui.Items.Add("  5 min  ")
        Form2.Cbo_TimeAcqui.Items.Add(" 10 min  ")
        Form2.Cbo_TimeAcqui.Items.Add(" 15 min  ")
        Form2.Cbo_TimeAcqui.Items.Add(" 30 min  ")
        Form2.Cbo_TimeAcqui.Items.Add("  1 hour ")
        Form2.Cbo_TimeAcqui.Items.Add("  2 hour ")
        Form2.Cbo_TimeAcqui.Items.Add("  4 hour ")
        Form2.Cbo_TimeAcqui.Items.Add("  6 hour ")
        Form2.Cbo_TimeAcqui.Items.Add("  8 hour ")
        Form2.Cbo_TimeAcqui.Items.Add(" 12 hour ")
        Form2.Cbo_TimeAcqui.Items.Add(" 24 hour ")
        ' visualizzare l'ultimo tempo di acquisizione scelto
        Form2.Cbo_TimeAcqui.SelectedIndex = TempoDiAcq
    End Sub

    ''' <summary>
    ''' Ten entries whose indices 0 to 9 SelSecondi maps to the seconds each one shows; the stored
    ''' DurataAcqSecondi is reselected at the end.
    ''' </summary>
    Sub NumAcquiList()
        Form2.Cbo_NumAcqui.Items.Add("  0")
        Form2.Cbo_NumAcqui.Items.Add("  1")
        Form2.Cbo_NumAcqui.Items.Add("  3")
        Form2.Cbo_NumAcqui.Items.Add("  5")
        Form2.Cbo_NumAcqui.Items.Add(" 10")
        Form2.Cbo_NumAcqui.Items.Add(" 20")
        Form2.Cbo_NumAcqui.Items.Add(" 30")
        Form2.Cbo_NumAcqui.Items.Add(" 40")
        Form2.Cbo_NumAcqui.Items.Add(" 50")
        Form2.Cbo_NumAcqui.Items.Add(" 60")
        ' visualizzare l'ultimo tempo di acquisizione scelto
        Form2.Cbo_NumAcqui.SelectedIndex = DurataAcqSecondi
    End Sub

    ''' <summary>
    ''' Eleven entries, indices 0 to 10, which SelMinuti turns into seconds.
    ''' </summary>
    Sub MinutiList()
        Form2.Cbo_Minuti.Items.Add("  0")
        Form2.Cbo_Minuti.Items.Add("  1")
        Form2.Cbo_Minuti.Items.Add("  3")
        Form2.Cbo_Minuti.Items.Add("  5")
        Form2.Cbo_Minuti.Items.Add(" 10")
        Form2.Cbo_Minuti.Items.Add(" 15")
        Form2.Cbo_Minuti.Items.Add(" 20")
        Form2.Cbo_Minuti.Items.Add(" 30")
        Form2.Cbo_Minuti.Items.Add(" 40")
        Form2.Cbo_Minuti.Items.Add(" 50")
        Form2.Cbo_Minuti.Items.Add(" 60")
        ' visualizzare l'ultimo tempo di acquisizione scelto
        Form2.Cbo_Minuti.SelectedIndex = DurataAcqMinuti
    End Sub

    ''' <summary>
    ''' Eleven entries, indices 0 to 10, matching SelOre; the last, " 1week ", is 168 hours there.
    ''' </summary>
    Sub OreList()
        Form2.Cbo_Ore.Items.Add("  0")
        Form2.Cbo_Ore.Items.Add("  1")
        Form2.Cbo_Ore.Items.Add("  2")
        Form2.Cbo_Ore.Items.Add("  4")
        Form2.Cbo_Ore.Items.Add("  6")
        Form2.Cbo_Ore.Items.Add("  8")
        Form2.Cbo_Ore.Items.Add(" 12")
        Form2.Cbo_Ore.Items.Add(" 24")
        Form2.Cbo_Ore.Items.Add(" 48")
        Form2.Cbo_Ore.Items.Add(" 72")
        Form2.Cbo_Ore.Items.Add(" 1week ")
        ' visualizzare l'ultimo tempo di acquisizione scelto
        Form2.Cbo_Ore.SelectedIndex = DurataAcqOre
    End Sub

    ''' <summary>
    ''' Maps the interval combo index to milliseconds, in step with the items of TimeAcquiList:
    ''' index 7, "1 sec", gives 1000 and index 23, "24 hour", gives 86,400,000. Index 0 (Manual)
    ''' gives -1 and index 1 (Max) gives 0, which SalvaInFile and OnStop treat specially. An index
    ''' with no case, such as -1, leaves TempoAcqui unchanged.
    ''' </summary>
    Sub SelTempoAcqui()
        '********************************************************************************************
        '      FUNZIONE : Prende i valori dalla combobox dei tempi di acquisizione e li assegna    *
        '                 alla variabile TempoAcqui.                                                *
        '                                                                                           *
        '********************************************************************************************

        Select Case Form2.Cbo_TimeAcqui.SelectedIndex
            Case 0 : TempoAcqui = -1
            Case 1 : TempoAcqui = 0
            Case 2 : TempoAcqui = 50
            Case 3 : TempoAcqui = 100
            Case 4 : TempoAcqui = 200
            Case 5 : TempoAcqui = 300
            Case 6 : TempoAcqui = 500
            Case 7 : TempoAcqui = 1000
            Case 8 : TempoAcqui = 5000
            Case 9 : TempoAcqui = 10000
            Case 10 : TempoAcqui = 15000
            Case 11 : TempoAcqui = 30000
            Case 12 : TempoAcqui = 60000
            Case 13 : TempoAcqui = 300000
            Case 14 : TempoAcqui = 600000
            Case 15 : TempoAcqui = 900000
            Case 16 : TempoAcqui = 1800000
            Case 17 : TempoAcqui = 3600000
            Case 18 : TempoAcqui = 7200000
            Case 19 : TempoAcqui = 14400000
            Case 20 : TempoAcqui = 21600000
            Case 21 : TempoAcqui = 28800000
            Case 22 : TempoAcqui = 43200000
            Case 23 : TempoAcqui = 86400000
        End Select

    End Sub

    ''' <summary>
    ''' Index 0 to 9 from NumAcquiList becomes the number of seconds shown on that item; any other
    ''' index leaves Secondi unchanged.
    ''' </summary>
    Sub SelSecondi()


        Select Case Form2.Cbo_NumAcqui.SelectedIndex
            Case 0 : Secondi = 0
            Case 1 : Secondi = 1
            Case 2 : Secondi = 3
            Case 3 : Secondi = 5
            Case 4 : Secondi = 10
            Case 5 : Secondi = 20
            Case 6 : Secondi = 30
            Case 7 : Secondi = 40
            Case 8 : Secondi = 50
            Case 9 : Secondi = 60
        End Select

    End Sub

    ''' <summary>
    ''' The chosen minutes are converted to seconds at the end, so index 4 (10 minutes) leaves
    ''' Minuti = 600.
    ''' </summary>
    Sub SelMinuti()


        Select Case Form2.Cbo_Minuti.SelectedIndex
            Case 0 : Minuti = 0
            Case 1 : Minuti = 1
            Case 2 : Minuti = 3
            Case 3 : Minuti = 5
            Case 4 : Minuti = 10
            Case 5 : Minuti = 15
            Case 6 : Minuti = 20
            Case 7 : Minuti = 30
            Case 8 : Minuti = 40
            Case 9 : Minuti = 50
            Case 10 : Minuti = 60
        End Select
        Minuti = Minuti * 60 ' = numero minuti * 60 secondi
    End Sub

    ''' <summary>
    ''' Hours starts at 0, so an index with no case gives Ore = 0; index 10 (one week) gives 168 ×
    ''' 3600 = 604,800 seconds.
    ''' </summary>
    Sub SelOre()
        Dim Hours As Integer

        Select Case Form2.Cbo_Ore.SelectedIndex
            Case 0 : Hours = 00
            Case 1 : Hours = 1  ' 1 ora 
            Case 2 : Hours = 2
            Case 3 : Hours = 4
            Case 4 : Hours = 6
            Case 5 : Hours = 8
            Case 6 : Hours = 12
            Case 7 : Hours = 24
            Case 8 : Hours = 48
            Case 9 : Hours = 72
            Case 10 : Hours = 168
            Case 11 : Hours = 336
            Case 12 : Hours = 720
            Case 13 : Hours = 1440
            Case 14 : Hours = 4320
            Case 15 : Hours = 8640
        End Select
        Ore = Hours * 3600  ' = numero di ore * 3600 sec =  numero di secondi
    End Sub

    ''' <summary>
    ''' Turns the unit code um_rx into unit text for Txt_UM1 and, while Option1 is checked, for the
    ''' Y axis label. A BTR2 uses the code directly as a ComboBox1 index; other instruments read the
    ''' same code differently, so the units in the case comments hold only for the DFXFast group.
    ''' For codes 0 to 4, the text for DFW2, ManometroRF, DFXFast and the LabDMM group matches the
    ''' captions UnitaMisura gives Com_psi, Com_MPa, Com_kPa, Com_bar and Com_mbar, in that order.
    ''' </summary>
    Sub Unit(ByRef Tipo As Short)

        '********************************************************************************************
        '      FUNZIONE :  Visualizza l´unità di misure presente nel VECCHIO BTR                   *
        '                  CONDIZIONE : UM = 0   kN                                                 *
        '                               UM = 1   daN                                                *
        '                               UM = 2   kg                                                 *
        '                               UM = 3   lb                                                 *
        '                               UM = 4   t                                                  *
        '                               UM = 5   N                                                  *
        '                                                                                           *
        '                  Visualizza l´unità di misure presente nel BTR+                           *
        '                  CONDIZIONE : UM = kN                                                     *
        '                               UM = daN                                                    *
        '                               UM = kg                                                     *
        '                               UM = lb                                                     *
        '                               UM = t                                                      *
        '                               UM = N                                                      *
        '                               UM = MPa                                                    *
        '                               UM = Bar                                                    *
        '                               UM = kPa                                                     *
        '                               UM = Psi                                                     *
        '                               UM = kg/cm2                                                  *
        '                               UM = mbar                                                    *
        '                               UM = kPa                                                    *
        '                               UM = Psi                                                    *
        '                               UM = mHg                                                    *
        '                               UM = mmHg                                                   *
        '                               UM = mmH2O                                                  *
        '                               UM = mH2O                                                   *
        '                                                                                           *
        '********************************************************************************************

        If Strumento = "BTR2" Then

            ' The UI is rewritten only when the code differs from the one shown; the code must be
            ' a valid ComboBox1 index, or setting SelectedIndex throws.
            If um_rx <> UnitBTRPlus Then
                UnitBTRPlus = um_rx
                Form2.ComboBox1.SelectedIndex = UnitBTRPlus
                Form2.Txt_UM1.Text = Form2.ComboBox1.Text
                Form2.AxNTGraph1.YLabel = "(" & Form2.ComboBox1.Text & ")"
            End If

        Else

            Select Case um_rx
                Case 0  'kN
                    ' Instrument tests run in this order, so a name matching an earlier test never
                    ' reaches the index tests below.
                    If Form2.cbo_ComStrum.Text = "DFW2" Then
                        Form2.Txt_UM1.Text = "kg"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kg)"
                    ElseIf Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "bar"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(bar)"
                    ElseIf Form2.cbo_ComStrum.Text = "LabDMM" Or Form2.cbo_ComStrum.Text = "BIT02" Or _
                    Form2.cbo_ComStrum.Text = "BIT02B" Or Form2.cbo_ComStrum.Text = "PGE" Or _
                    Form2.cbo_ComStrum.Text = "IDROSCAN" Then
                        Form2.Txt_UM1.Text = "psi"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(psi)"
                    ElseIf Form2.cbo_ComStrum.Text = "DFXFast" Or Form2.cbo_ComStrum.SelectedIndex = 0 Or Form2.cbo_ComStrum.SelectedIndex = 1 Or Form2.cbo_ComStrum.SelectedIndex = 5 Or Form2.cbo_ComStrum.SelectedIndex = 13 Then
                        Form2.Txt_UM1.Text = "kN"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kN)"
                    ElseIf Form2.cbo_ComStrum.SelectedIndex = 4 Then
                        Form2.Txt_UM1.Text = "bar"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(bar)"
                    End If
                Case 1  'daN
                    If Form2.cbo_ComStrum.Text = "DFW2" Then
                        Form2.Txt_UM1.Text = "daN"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(daN)"
                    ElseIf Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "mbar"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(mbar)"
                    ElseIf Form2.cbo_ComStrum.Text = "LabDMM" Or Form2.cbo_ComStrum.Text = "BIT02" Or _
                    Form2.cbo_ComStrum.Text = "BIT02B" Or Form2.cbo_ComStrum.Text = "PGE" Or _
                    Form2.cbo_ComStrum.Text = "IDROSCAN" Then
                        ' Speciale 3 gives kg/cm2 here, as on the Com_MPa button.
                        If Speciale = 3 Then
                            Form2.Txt_UM1.Text = "kg/cm2"
                            If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kg/cm2)"
                        Else
                            Form2.Txt_UM1.Text = "MPa"
                            If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(Mpa)"
                        End If
                    ElseIf Form2.cbo_ComStrum.Text = "DFXFast" Or Form2.cbo_ComStrum.SelectedIndex = 0 Or Form2.cbo_ComStrum.SelectedIndex = 1 Or Form2.cbo_ComStrum.SelectedIndex = 5 Or Form2.cbo_ComStrum.SelectedIndex = 13 Then
                        Form2.Txt_UM1.Text = "daN"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(daN)"
                    ElseIf Form2.cbo_ComStrum.SelectedIndex = 4 Then
                        Form2.Txt_UM1.Text = "kg"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kg)"
                    End If
                Case 2  'kg            
                    If Form2.cbo_ComStrum.Text = "DFW2" Then
                        Form2.Txt_UM1.Text = "N"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(N)"
                    ElseIf Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "psi"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(psi)"
                    ElseIf Form2.cbo_ComStrum.Text = "LabDMM" Or Form2.cbo_ComStrum.Text = "BIT02" Or _
                    Form2.cbo_ComStrum.Text = "BIT02B" Or Form2.cbo_ComStrum.Text = "PGE" Or _
                    Form2.cbo_ComStrum.Text = "IDROSCAN" Then
                        Form2.Txt_UM1.Text = "kPa"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kPa)"
                    ElseIf Form2.cbo_ComStrum.Text = "DFXFast" Or Form2.cbo_ComStrum.SelectedIndex = 0 Or Form2.cbo_ComStrum.SelectedIndex = 13 Or Form2.cbo_ComStrum.SelectedIndex = 1 Or Form2.cbo_ComStrum.SelectedIndex = 5 Then
                        Form2.Txt_UM1.Text = "N"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(N)"
                    ElseIf Form2.cbo_ComStrum.SelectedIndex = 4 Then
                        Form2.Txt_UM1.Text = "t"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(t)"
                    End If
                Case 3  'lb
                    If Form2.cbo_ComStrum.Text = "DFW2" Then
                        Form2.Txt_UM1.Text = "t"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(t)"
                    ElseIf Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "MPa"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(MPa)"
                    ElseIf Form2.cbo_ComStrum.Text = "LabDMM" Or Form2.cbo_ComStrum.Text = "BIT02" Or _
                    Form2.cbo_ComStrum.Text = "BIT02B" Or Form2.cbo_ComStrum.Text = "PGE" Or _
                    Form2.cbo_ComStrum.Text = "IDROSCAN" Then
                        Form2.Txt_UM1.Text = "bar"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(bar)"
                    ElseIf Form2.cbo_ComStrum.Text = "DFXFast" Or Form2.cbo_ComStrum.SelectedIndex = 0 Or Form2.cbo_ComStrum.SelectedIndex = 13 Or Form2.cbo_ComStrum.SelectedIndex = 1 Or Form2.cbo_ComStrum.SelectedIndex = 5 Then
                        Form2.Txt_UM1.Text = "t"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(t)"
                    ElseIf Form2.cbo_ComStrum.SelectedIndex = 4 Then
                        Form2.Txt_UM1.Text = "daN"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(daN)"
                    End If
                Case 4  'ton
                    If Form2.cbo_ComStrum.Text = "DFW2" Then
                        Form2.Txt_UM1.Text = "lb"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(lb)"
                    ElseIf Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "kPa"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kPa)"
                    ElseIf Form2.cbo_ComStrum.Text = "LabDMM" Or Form2.cbo_ComStrum.Text = "BIT02" Or _
                    Form2.cbo_ComStrum.Text = "BIT02B" Or Form2.cbo_ComStrum.Text = "PGE" Or _
                    Form2.cbo_ComStrum.Text = "IDROSCAN" Then
                        Form2.Txt_UM1.Text = "mbar"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(mbar)"
                    ElseIf Form2.cbo_ComStrum.Text = "DFXFast" Or Form2.cbo_ComStrum.SelectedIndex = 0 Or Form2.cbo_ComStrum.SelectedIndex = 13 Or Form2.cbo_ComStrum.SelectedIndex = 1 Or Form2.cbo_ComStrum.SelectedIndex = 5 Then
                        Form2.Txt_UM1.Text = "kg"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kg)"
                    ElseIf Form2.cbo_ComStrum.SelectedIndex = 4 Then
                        Form2.Txt_UM1.Text = "kN"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kN)"
                    End If
                Case 5  'N
                    If Form2.cbo_ComStrum.Text = "DFW2" Then
                        Form2.Txt_UM1.Text = "kN"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kN)"
                    ElseIf Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "kg/cm2"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(kg/cm2)"
                    ElseIf Form2.cbo_ComStrum.Text = "DFI" Then
                        Form2.Txt_UM1.Text = "lbs"
                        Form2.Com_bar.Text = "lbs"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "lbs"
                    Else
                        Form2.Txt_UM1.Text = ""
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = ""
                    End If
                ' Codes 6 to 9 give a unit only for ManometroRF; every other instrument gets an
                ' empty unit.
                Case 6  'mHg 
                    If Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "mHg"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(mHg)"
                    Else
                        Form2.Txt_UM1.Text = ""
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = ""
                    End If
                Case 7  'mmHg 
                    If Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "mmHg"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(mmHg)"
                    Else
                        Form2.Txt_UM1.Text = ""
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = ""
                    End If
                Case 8  'mmH2O 
                    If Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "mmH2O"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(mmH2O)"
                    Else
                        Form2.Txt_UM1.Text = ""
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = ""
                    End If

                Case 9  'mH2O 
                    If Form2.cbo_ComStrum.Text = ManometroRF Then
                        Form2.Txt_UM1.Text = "mH2O"
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = "(mH2O)"
                    Else
                        Form2.Txt_UM1.Text = ""
                        If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = ""
                    End If
                ' Negative codes and codes above 9 clear the unit text.
                Case Else
                    Form2.Txt_UM1.Text = ""
                    If Form2.Option1.Checked Then Form2.AxNTGraph1.YLabel = ""
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Clears the graph and its annotations, resets MaxValues(1) and MinValues(1) to 0, sets grid
    ''' and colours, and applies the stored range with ORX forced to 0. With come True it also adds
    ''' a red element of width 2; with False no element is added.
    ''' </summary>
    Sub InitGraph(come As Boolean)
        Dim cont As Integer
        With Form2.AxNTGraph1
            'inizializzo il grafico
            .ClearGraph()

            'rimuovo le annotazioni dei max e min
            For cont = .AnnoCount - 1 To 0 Step -1
                .DeleteAnnotation(CShort(cont))
            Next cont

            'resetto i massimi e minimi, solo uno nel venga aggiunta un altra riga
            MaxValues(1) = 0
            MinValues(1) = 0

            .YLabel = " "

            If come Then
                .AddElement()
                .ElementLineColor = Color.Red
                .ElementWidth = 2
            End If

            .YGridNumber = 10
            .XGridNumber = 10
            .PlotAreaColor = Color.Azure

            ' setup plotting area

            ORX = 0
            Form2.TextBox4.Text = "0"
            ' FSX, ORY and FSY keep their current values, from setup.dat or from earlier CheckFS
            ' calls.
            .SetRange(ORX, FSX, ORY, FSY)


        End With
    End Sub

    ''' <summary>
    ''' Decimali = -1 picks the decimals from the magnitude: 1234.5678 gives "1234.6", 12.3456 gives
    ''' "12.346" and 0.5 gives "0.50000". The result always uses '.' as decimal mark, and value is
    ''' left unchanged.
    ''' </summary>
    Function FormatValue(ByRef value As Double, ByVal Decimali As Integer) As String

        '********************************************************************************************
        ' Questa funzione formatta un valore da visualizzare                                       *
        '********************************************************************************************

        Dim DummyStr As String
        Dim tempDeci As Integer
        ' A Decimali of 6 or more falls through to Case Else and gives no decimals: 12.3456 with
        ' Decimali = 7 becomes "12".
        If Decimali >= 0 Then
            tempDeci = Decimali
        Else
            ' Decimals drop as the magnitude grows, so values from 1 up to 99999 show five
            ' significant digits: 123.456 gets 2 decimals and reads "123.46".
            If Math.Abs(value) >= 10000 Then
                tempDeci = 0
            ElseIf Math.Abs(value) >= 1000 Then
                tempDeci = 1
            ElseIf Math.Abs(value) >= 100 Then
                tempDeci = 2
            ElseIf Math.Abs(value) >= 10 Then
                tempDeci = 3
            ElseIf Math.Abs(value) >= 1 Then
                tempDeci = 4
            Else
                tempDeci = 5
            End If
        End If

        ' The patterns hold no group separator, so the only comma the culture can put in is the
        ' decimal mark.
        Select Case tempDeci
            Case 0
                DummyStr = value.ToString("#######0")
            Case 1
                DummyStr = value.ToString("#####0.0")
            Case 2
                DummyStr = value.ToString("####0.00")
            Case 3
                DummyStr = value.ToString("###0.000")
            Case 4
                DummyStr = value.ToString("##0.0000")
            Case 5
                DummyStr = value.ToString("#0.00000")
            Case Else
                DummyStr = value.ToString("#######0")

        End Select
        ' A culture with ',' as decimal mark gives "12,346", which becomes "12.346", so the text
        ' is the same on every culture.
        Call ChangeCommaInPoint(DummyStr)
        FormatValue = DummyStr

    End Function

    ''' <summary>
    ''' Replaces every comma in the caller's string in place, through ByRef and the 1-based Mid$
    ''' statement; an empty string skips the loop.
    ''' </summary>
    Sub ChangeCommaInPoint(ByRef MyString As String)
        Dim count As Integer
        For count = 1 To MyString.Length()
            If Mid$(MyString, count, 1) = "," Then
                Mid$(MyString, count, 1) = "."
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets every '.' and ',' in the caller's string to MyDecimal, so both marks end up the same:
    ''' with MyDecimal = ",", "3;12.346;0.500" becomes "3;12,346;0,500". Only the first character of
    ''' MyDecimal is used, since the Mid$ statement here replaces one character.
    ''' </summary>
    Sub ChangeDecimalPointToWindowsDecimalPoint(ByRef MyString As String, ByVal MyDecimal As String)
        Dim count As Integer
        For count = 1 To MyString.Length()

            If Mid$(MyString, count, 1) = "," Or Mid$(MyString, count, 1) = "." Then
                Mid$(MyString, count, 1) = MyDecimal
            End If

        Next

    End Sub

    ''' <summary>
    ''' Copies the text file str1 to fName line by line, converting each line's decimal marks to the
    ''' current culture's separator; EsportaCSV uses it to build the .tmp from the .txt.
    ''' </summary>
    Sub CreaGraficoDat(ByVal str1 As String, ByVal fName As String)

        Dim strMyString As String
        Dim un_decimal As System.Globalization.NumberFormatInfo
        ' The reader is opened first, so a missing str1 leaves no fName open.
        Dim objReader As System.IO.StreamReader =
            New System.IO.StreamReader(str1)
        ' A StreamWriter given only a path creates the file or overwrites an existing one.
        Dim fw As System.IO.StreamWriter = New System.IO.StreamWriter(fName)

        ' Peek returns -1 at end of file, so an empty source gives an empty output file.
        Do While objReader.Peek() >= 0
            ' Legge una linea dal file
            strMyString = objReader.ReadLine
            'change to the windows decimal point to avoid unknown decimal point
            un_decimal = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
            Call ChangeDecimalPointToWindowsDecimalPoint(strMyString, un_decimal.NumberDecimalSeparator)

            fw.WriteLine(strMyString)
        Loop
        ' Closing the writer flushes its buffer, so the .tmp is complete only after this line,
        ' before EsportaCSV renames it.
        objReader.Close()
        fw.Close()
    End Sub
End Module
