Imports System.Threading
Imports WinTest1

''' <summary>One test for each job of the program, through Form2 as WinTest1.exe starts it.</summary>
Public Class JobTests

    <Fact>
    Sub J1_StartReadsSetupIntoTheLists()
        ' These are the 17 setup lines in the shape of setup.dat. The asserts show the first, 3,
        ' read back as DTR, and the eighth, 3, as the language Button7 picks, with Label1 reading
        ' Valor.
        StartProgram({"3", "3", "4", "7", "3", "1", "2", "3", "50", "20", "-5", "False", "0", "0", "", "1", "|"})
        OnUi(Sub()
                 Assert.Equal("WinTest1 : Sw Release 7.3", Form.Text)
                 Assert.Equal("DTR", Form.cbo_ComStrum.Text)
                 Assert.Equal("38400", Form.cbo_Settings.Text)
                 Assert.Equal("5", Form.Cbo_COM.Text)
                 Assert.Equal("  1 sec  ", Form.Cbo_TimeAcqui.Text)
                 Assert.Equal("  5", Form.Cbo_NumAcqui.Text)
                 Assert.Equal("  1", Form.Cbo_Minuti.Text)
                 Assert.Equal("  2", Form.Cbo_Ore.Text)
                 Assert.Equal("Valor", Form.Label1.Text)
                 Assert.Equal("20.000", Form.TextBox1.Text)
                 Assert.Equal("50.000", Form.TextBox3.Text)
                 Assert.False(Form.CheckBox1.Checked)
                 Assert.True(Form.RadioButton2.Checked)
                 Assert.Equal("|", Form.TextBox5.Text)
                 ' Label18 shows the data folder with the separator before Dati written as a
                 ' backslash.
                 Assert.Equal(DataFolder.Replace("/Dati", "\Dati"), Form.Label18.Text)
             End Sub)
    End Sub

    <Fact>
    Sub J7_InstrumentChoiceShowsItsCommands()
        StartProgram()
        OnUi(Sub()
                 Form.cbo_ComStrum.Text = "DFP"
                 Assert.Equal("bar", Form.Com_psi.Text)
                 Assert.True(Form.Frame5.Visible)
                 Assert.False(Form.RadioButton1.Visible)
                 Form.cbo_ComStrum.Text = "DTR"
                 Assert.False(Form.Frame5.Visible)
                 Assert.True(Form.RadioButton1.Visible)
                 Assert.False(Form.Com_psi.Enabled)
                 Form.cbo_ComStrum.Text = "BTR2"
                 Assert.True(Form.ComboBox1.Visible)
                 Assert.True(Form.ComboBox1.Enabled)
                 Assert.False(Form.Com_psi.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub J9_LoggingRunWritesHeaderAndStopsAtItsDuration()
        StartProgram()
        OnUi(Sub()
                 Form.Txt_NomeFile.Text = "run"
                 ' Index 1 of the count list gives a run that ends by itself; the header is
                 ' already in run.txt as soon as Option1 starts the run, before any point is
                 ' saved.
                 Form.Cbo_NumAcqui.SelectedIndex = 1
                 Form.Option1.Checked = True
             End Sub)
        Dim header As String() = ReadData("run.txt")
        Assert.Equal({"DataLogger : JET", "run"}, header.Take(2))
        Assert.StartsWith("Starting Time and Date : ;", header(2))
        Assert.Equal("N°;Value ();Time (s);", header(3))
        OnUi(Sub() Form.Button50.PerformClick())
        Assert.True(WaitFor(Function() Form.Option2.Checked, 3000))
        OnUi(Sub()
                 Assert.False(Form.Option1.Checked)
                 Assert.Equal("0", Form.EndTime.Text)
                 Assert.Equal(1, Form.AxNTGraph1.AnnoCount)
             End Sub)
        ' Five lines in all: the four header lines and the single point saved before the run
        ' stopped.
        Assert.Equal(5, ReadData("run.txt").Length)
    End Sub

    <Fact>
    Sub J10_SavePointAppendsTheValueShown()
        StartProgram()
        LogTwoPoints("points")
        Dim rows As String() = ReadData("points.txt").Skip(4).ToArray()
        Assert.Equal(2, rows.Length)
        ' The regexes fix each format: +12.50 is logged as 12.500 but -3.25 as -3.2500, and the
        ' time has three decimals, under 1 s for the first point.
        Assert.Matches("^ 0;12\.500;0\.\d{3}$", rows(0))
        Assert.Matches("^ 1;-3\.2500;\d\.\d{3}$", rows(1))
        ' prova.txt in the program folder holds two lines after the two saved points.
        Assert.Equal(2, File.ReadAllLines(Path.Combine(AppFolder, "prova.txt")).Length)
        ' MaxValues and MinValues are indexed by curve from 1, and curve 1 keeps the extremes of
        ' this run.
        Assert.Equal(12.5, Modulo1.MaxValues(1))
        Assert.Equal(-3.25, Modulo1.MinValues(1))
    End Sub

    ''' <summary>A run with two save points, stopped, as the later jobs find it.</summary>
    Private Sub LogTwoPoints(name As String)
        ' All steps run in one UI call: the run starts, two values are typed and saved with
        ' Button50, then the run stops, so later reads find a finished file.
        OnUi(Sub()
                 Form.Txt_NomeFile.Text = name
                 Form.Option1.Checked = True
                 Form.txt_valore.Text = "+12.50"
                 Form.Button50.PerformClick()
                 Form.txt_valore.Text = "-3.25"
                 Form.Button50.PerformClick()
                 Form.Option2.Checked = True
             End Sub)
    End Sub

    <Fact>
    Sub J11_LoadCurvePlotsDataFiles()
        StartProgram()
        LogTwoPoints("first")
        LogTwoPoints("second")
        ' The name box is emptied first; loading a single file must then fill it with that file's
        ' name.
        OnUi(Sub() Form.Txt_NomeFile.Text = "")
        AnswerFileDialog(Form.OpenFileDialog1, Path.Combine(DataFolder, "first.txt"))
        OnUi(Sub() Form.Button2.PerformClick())
        OnUi(Sub()
                 Assert.Equal("first", Form.Txt_NomeFile.Text)
                 Assert.Equal(1, Modulo1.NumGraf)
                 Assert.Equal(1, Form.AxNTGraph1.AnnoCount)
             End Sub)
        Assert.Equal(12.5, Modulo1.MaxValues(1))
        Assert.Equal(-3.25, Modulo1.MinValues(1))
        Assert.Contains(Color.Red.ToArgb(), GraphColors())
        ' Two quoted names answer the dialog as a multiple selection; loading both clears the name
        ' box, adds a second annotation and draws a green curve.
        AnswerFileDialog(Form.OpenFileDialog1, """first.txt"" ""second.txt""")
        OnUi(Sub() Form.Button2.PerformClick())
        OnUi(Sub()
                 Assert.Equal("", Form.Txt_NomeFile.Text)
                 Assert.Equal(2, Form.AxNTGraph1.AnnoCount)
             End Sub)
        Assert.Contains(Color.Green.ToArgb(), GraphColors())
    End Sub

    <Fact>
    Sub J12_ExportCsvUsesTheSystemDecimalMark()
        StartProgram()
        LogTwoPoints("export")
        OnUi(Sub()
                 ' Under it-IT the decimal mark is a comma, so the export must write 12,500 and
                 ' 0,ddd; the Finally puts back the invariant culture, so later work on this UI
                 ' thread does not run in Italian.
                 Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
                 Try
                     Form.Button6.PerformClick()
                 Finally
                     Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
                 End Try
             End Sub)
        Dim rows As String() = ReadData("export.csv")
        ' Six lines: four of header and the two points; no export.tmp may be left behind.
        Assert.Equal(6, rows.Length)
        Assert.Matches("^ 0;12,500;0,\d{3}$", rows(4))
        Assert.False(File.Exists(Path.Combine(DataFolder, "export.tmp")))
    End Sub

    <Fact>
    Sub J14_SaveGraphWritesABitmapOfTheCurve()
        StartProgram()
        LogTwoPoints("graph")
        ' The answer has no extension, yet the picture must land in the data folder as graph.bmp,
        ' as wide as the chart control, because the chart draws at the control's size.
        AnswerFileDialog(Form.SaveFileDialog1, "graph")
        Dim picture As String = Path.Combine(DataFolder, "graph.bmp")
        OnUi(Sub() Form.Button4.PerformClick())
        Using saved As New Bitmap(picture)
            Assert.Equal(OnUi(Function() Form.AxNTGraph1.Width), saved.Width)
            Assert.Contains(Color.Red.ToArgb(), Pixels(saved))
        End Using
    End Sub

    <Fact>
    Sub J16_AxisBoxesAndAutoRangeSetTheRange()
        StartProgram()
        OnUi(Sub()
                 ' Each box takes effect when it is left: 50 in TextBox1 sets FSX to 50, and an
                 ' empty TextBox2 is written back as 0.00000.
                 Form.TextBox1.Text = "50"
                 Leave(Form.TextBox1)
                 Form.TextBox2.Text = ""
                 Leave(Form.TextBox2)
                 Assert.Equal(50.0, Modulo1.FSX)
                 Assert.Equal("0.00000", Form.TextBox2.Text)
                 Form.Option1.Checked = True
                 ' A saved point of 150 must widen the Y range, so FSY becomes 200 and TextBox3
                 ' shows 200.00.
                 Form.txt_valore.Text = "150"
                 Form.Button50.PerformClick()
                 Assert.Equal(200.0, Modulo1.FSY)
                 Assert.Equal("200.00", Form.TextBox3.Text)
             End Sub)
    End Sub

    <Fact>
    Sub J17_FlagButtonsRelabel()
        StartProgram()
        OnUi(Sub()
                 ' Each flag relabels both the form's buttons and the chart's axis labels; Button7
                 ' gives the Spanish texts.
                 Form.Cmd_Italiano.PerformClick()
                 Assert.Equal("Carica Curva", Form.Button2.Text)
                 Assert.Equal("Tempo (s)", Form.AxNTGraph1.XLabel)
                 Form.Button7.PerformClick()
                 Assert.Equal("Cargar curva", Form.Button2.Text)
                 Form.Cmd_Inglese.PerformClick()
                 Assert.Equal("Load curve", Form.Button2.Text)
             End Sub)
    End Sub

    <Fact>
    Sub J18_InfoShowsTheMakerByLanguageAndSpeciale()
        Dim texts As New List(Of String)
        StartProgram()
        ' The message-box texts are collected in order: texts(0) comes from the first start and
        ' texts(1) from the second, which uses a different setup.
        AnswerMessageBox(texts)
        OnUi(Sub() Form.Com_Info.PerformClick())
        Assert.Contains("Release 7.3", texts(0))
        Assert.Contains("1 Roma street", texts(0))
        ' Under this setup the Info text is cut down to the name and version, followed by three
        ' carriage returns, with no maker details.
        StartProgram({"15", "1", "0", "0", "6", "0", "0", "1", "100", "10", "0", "True", "0", "2", "", "0", ";"})
        AnswerMessageBox(texts)
        OnUi(Sub() Form.Com_Info.PerformClick())
        Assert.Equal("WinTest1 Software Version 7.3" & vbCr & vbCr & vbCr, texts(1))
    End Sub

    <Fact>
    Sub J21_FieldSeparatorGoesBetweenFields()
        StartProgram()
        ' The separator is set before LogTwoPoints starts the run, because both the header and the
        ' data rows use it.
        OnUi(Sub() Form.TextBox5.Text = "|")
        LogTwoPoints("separated")
        Assert.Equal("N°|Value ()|Time (s)|", ReadData("separated.txt")(3))
        Assert.Matches("^ 0\|12\.500\|", ReadData("separated.txt")(4))
    End Sub

    <Fact>
    Sub J22_ClosingWritesSetupThatTheNextStartReads()
        StartProgram()
        OnUi(Sub()
                 ' The instrument, the minute index, the language and the separator are changed,
                 ' then Close writes setup.dat. The lines are trimmed before comparing, and they
                 ' show DFP saved as 4, minute index 3 and language 3.
                 Form.cbo_ComStrum.Text = "DFP"
                 Form.Cbo_Minuti.SelectedIndex = 3
                 Form.Button7.PerformClick()
                 Form.TextBox5.Text = ","
                 Form.Close()
             End Sub)
        Dim saved As String() = File.ReadAllLines(Path.Combine(AppFolder, "setup.dat"))
        Assert.Equal(17, saved.Length)
        Assert.Equal({"4", "1", "0", "0", "6", "3", "0", "3"}, saved.Take(8).Select(Function(line) line.Trim()))
        OnUi(Sub()
                 ' Showing the form again must read setup.dat back, so each changed choice returns
                 ' and index 3 of the minute list shows "  5".
                 Form.Show()
                 Assert.Equal("DFP", Form.cbo_ComStrum.Text)
                 Assert.Equal("  5", Form.Cbo_Minuti.Text)
                 Assert.Equal("Valor", Form.Label1.Text)
                 Assert.Equal(",", Form.TextBox5.Text)
             End Sub)
    End Sub

    <Fact>
    Sub J19_HelpOpensTheManualOfTheLanguage()
        Dim fakeBin As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "wintest1-bin")).FullName
        Dim opened As String = Path.Combine(fakeBin, "opened.txt")
        ' A fake xdg-open in a temporary folder appends its first argument to opened.txt; placed
        ' first on PATH, it records what Help opens, and the Finally restores the real PATH
        ' whatever the asserts do.
        File.WriteAllText(Path.Combine(fakeBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & opened & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(fakeBin, "xdg-open")).WaitForExit()
        ' opened.txt is deleted first so that its two lines can only come from this test's two
        ' clicks.
        File.Delete(opened)
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", fakeBin & ":" & searchPath)
        Try
            StartProgram()
            OnUi(Sub() Form.Button1.PerformClick())
            OnUi(Sub() Form.Cmd_Italiano.PerformClick())
            OnUi(Sub() Form.Button1.PerformClick())
            Assert.True(SpinWait.SpinUntil(Function() File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 2, 5000))
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        ' The run starts in English, so the first click opens Manual_ing.pdf and the click after
        ' the Italian flag opens Manual_ita.pdf, both from the program folder.
        Assert.Equal({Path.Combine(AppFolder, "Manual_ing.pdf"), Path.Combine(AppFolder, "Manual_ita.pdf")}, File.ReadAllLines(opened))
    End Sub

    <Fact>
    Sub J20_BrowsePicksTheDataFolder()
        StartProgram()
        Dim chosen As String = Directory.CreateDirectory(Path.Combine(DataFolder, "chosen")).FullName
        ' A new folder under the data folder is given as the browse answer; Label18 must show it,
        ' and the next run's file must be written there.
        AnswerFolderDialog(Form.FolderBrowserDialog1, chosen)
        OnUi(Sub() Form.Sfoglia.PerformClick())
        Assert.Equal(chosen, OnUi(Function() Form.Label18.Text))
        LogTwoPoints("moved")
        Assert.True(File.Exists(Path.Combine(chosen, "moved.txt")))
    End Sub

    <Fact>
    Sub J15_PrintGraphPrintsOnTheDefaultPrinter()
        Dim printed As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' The default printer is expected to write its output under HOME/PDF; counting the files
        ' first lets any new file within 20 s count as the print.
        Dim before As Integer = If(Directory.Exists(printed), Directory.GetFiles(printed).Length, 0)
        StartProgram()
        LogTwoPoints("printed")
        OnUi(Sub() Form.Button5.PerformClick())
        Assert.True(SpinWait.SpinUntil(Function() Directory.Exists(printed) AndAlso Directory.GetFiles(printed).Length > before, 20000))
    End Sub

    <Fact>
    Sub J13_ExportExcelWritesTheLastCurveAsXls()
        StartProgram()
        LogTwoPoints("curve")
        ' Export is clicked twice, the second time onto the curve.xls the first click wrote; the
        ' sheet then has one row per point, with the value in the first cell and the time, under 1
        ' s, in the second.
        OnUi(Sub() Form.Button3.PerformClick())
        OnUi(Sub() Form.Button3.PerformClick())
        Using saved As New FileStream(Path.Combine(DataFolder, "curve.xls"), FileMode.Open)
            Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(saved).GetSheetAt(0)
            Assert.Equal(2, sheet.PhysicalNumberOfRows)
            Assert.Equal(12.5, sheet.GetRow(0).GetCell(0).NumericCellValue)
            Assert.Equal(-3.25, sheet.GetRow(1).GetCell(0).NumericCellValue)
            Assert.InRange(sheet.GetRow(1).GetCell(1).NumericCellValue, 0, 1)
        End Using
        ' A save that fails, here onto a folder of that name, leaves the program going.
        Directory.CreateDirectory(Path.Combine(DataFolder, "taken.xls"))
        OnUi(Sub()
                 Form.Txt_NomeFile.Text = "taken"
                 Form.Button3.PerformClick()
             End Sub)
    End Sub

End Class
