Imports WinTest1

''' <summary>One test for each job of the program, through Form2 as WinTest1.exe starts it.</summary>
Public Class JobTests

    <Fact>
    Sub J1_StartReadsSetupIntoTheLists()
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
                 Assert.False(Form.Com_psi.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub J9_LoggingRunWritesHeaderAndStopsAtItsDuration()
        StartProgram()
        OnUi(Sub()
                 Form.Txt_NomeFile.Text = "run"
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
        Assert.Equal(5, ReadData("run.txt").Length)
    End Sub

    <Fact>
    Sub J10_SavePointAppendsTheValueShown()
        StartProgram()
        OnUi(Sub()
                 Form.Txt_NomeFile.Text = "points"
                 Form.Option1.Checked = True
                 Form.txt_valore.Text = "+12.50"
                 Form.Button50.PerformClick()
                 Form.txt_valore.Text = "-3.25"
                 Form.Button50.PerformClick()
             End Sub)
        Dim rows As String() = ReadData("points.txt").Skip(4).ToArray()
        Assert.Equal(2, rows.Length)
        Assert.Matches("^ 0;12\.500;0\.\d{3}$", rows(0))
        Assert.Matches("^ 1;-3\.2500;\d\.\d{3}$", rows(1))
        Assert.Equal(2, File.ReadAllLines(Path.Combine(AppFolder, "prova.txt")).Length)
        Assert.Equal(12.5, Modulo1.MaxValues(1))
        Assert.Equal(-3.25, Modulo1.MinValues(1))
    End Sub

End Class
