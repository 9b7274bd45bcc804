Imports System.IO.Ports
Imports WinTest1

''' <summary>The rules that the jobs rest on, through the program's own routines.</summary>
Public Class RuleTests

    <Fact>
    Sub FormatValueTakesItsDecimalsFromTheMagnitude()
        ' With -1 the decimals shrink as the magnitude grows, so that 12345.6 keeps none,
        ' 1234.5678 one, 12.3456 three and -0.5 five.
        Assert.Equal("12346", Modulo1.FormatValue(12345.6, -1))
        Assert.Equal("1234.6", Modulo1.FormatValue(1234.5678, -1))
        Assert.Equal("12.346", Modulo1.FormatValue(12.3456, -1))
        Assert.Equal("-0.50000", Modulo1.FormatValue(-0.5, -1))
        ' A count of 2 or more is used as given, so 3.14159 is cut to two decimals.
        Assert.Equal("3.14", Modulo1.FormatValue(3.14159, 2))
    End Sub

    <Fact>
    Sub AutoRangeWidensOneStepAndOnlyWhenOn()
        StartProgram()
        OnUi(Sub()
                 ' Sets the three scales, lets CheckFS see one point at the given time and value,
                 ' and returns the scales as CheckFS left them.
                 Dim check = Function(fsx As Double, fsy As Double, ory As Double, tempo As Double, value As Double) As Double()
                                 Modulo1.FSX = fsx : Modulo1.FSY = fsy : Modulo1.ORY = ory
                                 Modulo1.CheckFS(tempo, value)
                                 Return {Modulo1.FSX, Modulo1.FSY, Modulo1.ORY}
                             End Function
                 ' A time of 25 past FSX 10 doubles it to 20, while the value 50 stays inside FSY
                 ' 100.
                 Assert.Equal({20.0, 100.0, 0.0}, check(10, 100, 0, 25, 50))
                 Assert.Equal({10.0, 30.0, 0.0}, check(10, 0, 0, 1, 15))
                 Assert.Equal({10.0, 20.0, 0.0}, check(10, 10, 0, 1, 15))
                 Assert.Equal({10.0, 1.0, -10.0}, check(10, -5, -10, 1, 3))
                 Assert.Equal({10.0, 100.0, -6.0}, check(10, 100, 0, 1, -3))
                 Assert.Equal({10.0, 100.0, 2.0}, check(10, 100, 10, 1, 4))
                 Assert.Equal({10.0, 100.0, 4.0}, check(10, 100, 10, 1, -3))
                 Assert.Equal({10.0, 100.0, -10.0}, check(10, 100, -5, 1, -20))
                 ' TextBox2 shows the last ORY with three decimals.
                 Assert.Equal("-10.000", Form.TextBox2.Text)
                 Form.CheckBox1.Checked = False
                 ' With CheckBox1 off, even a point far outside every scale leaves them as set.
                 Assert.Equal({10.0, 100.0, 0.0}, check(10, 100, 0, 25, 500))
             End Sub)
    End Sub

    <Fact>
    Sub RunDurationAndPeriodComeFromTheLists()
        StartProgram()
        OnUi(Sub()
                 Form.Cbo_TimeAcqui.SelectedIndex = 7
                 Form.Cbo_NumAcqui.SelectedIndex = 3
                 Form.Cbo_Minuti.SelectedIndex = 2
                 Form.Cbo_Ore.SelectedIndex = 10
                 Form.Option1.Checked = True
             End Sub)
        ' Index 7 of the period list is expected to give 1000 ms.
        Assert.Equal(1000, Modulo1.TempoAcqui)
        ' The run lasts 5 s, 3 minutes and 168 hours, counted in milliseconds.
        Assert.Equal((5 + 180 + 168 * 3600) * 1000, Modulo1.TimeTest)
        ' Polled on the window's thread because EndTime may be filled after Option1 is checked.
        Assert.True(WaitFor(Function() Form.EndTime.Text = "100"))
    End Sub

    <Fact>
    Sub ExportsNeedAFileName()
        StartProgram()
        OnUi(Sub()
                 ' Each button is enabled first, since PerformClick raises no Click on a disabled
                 ' button.
                 Form.Button6.Enabled = True
                 Form.Button6.PerformClick()
                 Form.Button3.Enabled = True
                 Form.Button3.PerformClick()
             End Sub)
        ' Exports run with no file name must write nothing into Dati.
        Assert.Empty(Directory.GetFiles(DataFolder))
    End Sub

    ''' <summary>Puts one read of a binary torque instrument in the buffer and parses it.</summary>
    Private Shared Function Torque(instrument As String, torqueUnit As Short, ParamArray read As Byte()) As String
        ' Runs on the window's thread, where Form's default instance lives, and copies the read to
        ' the start of MyBuffInt with BytesLetti as its length.
        Return OnUi(Function()
                        Modulo1.Strumento = instrument
                        Modulo1.TorqueUnit = torqueUnit
                        Modulo1.MessaggioDaVisualizzare = ""
                        read.CopyTo(Modulo1.MyBuffInt, 0)
                        Modulo1.BytesLetti = read.Length
                        Form.RicevutaRisposta()
                        Return Modulo1.MessaggioDaVisualizzare & " " & Form.Txt_UM1.Text
                    End Function)
    End Function

    <Fact>
    Sub TorquePacketsCarrySignDecimalsAndUnit()
        StartProgram()
        Assert.Equal("-1234.5 Nm", Torque("BTR", 0, &HFF, &H18, 3, 0, 3, 9, 0))
        Assert.Equal("+12.345 Nm", Torque("DTR", 0, 0, &HFF, &H30, 3, 0, 3, 9, 0))
        Assert.Equal("+1.2345 Nm", Torque("BTRB", 0, &HFF, &H40, 3, 0, 3, 9, 0))
        ' The expected value comes out with five digits and no decimal point when the read holds 6
        ' and 4.
        Assert.Equal("+00100 Nm", Torque("DTRB", 0, &HFF, 0, 0, 0, 6, 4, 0))
        ' The same read gives 74 with unit 1 and 885 with unit 2, both shown as lbf.
        Assert.Equal("+00074 lbf", Torque("BTR", 1, &HFF, 0, 0, 0, 6, 4, 0))
        Assert.Equal("+00885 lbf", Torque("BTR", 2, &HFF, 0, 0, 0, 6, 4, 0))
        ' A read cut off after six bytes gives no value, only the unit.
        Assert.Equal(" lbf", Torque("BTR", 2, &HFF, 0, 0, 0, 6))
        ' With DFIF the unit box stays blank.
        Assert.Equal("+00100   ", Torque("DFIF", 2, &HFF, 0, 0, 0, 6, 4, 0))
    End Sub

    <Fact>
    Sub PolledRepliesTakeTheMinusSignAndSilenceResetsTheInstrument()
        Using instrument As SerialPort = StartWithInstrument(4)
            ' Each poll is p000 framed by carriage returns.
            Assert.True(Receive(instrument, vbCr & "p000" & vbCr))
            ' When the poll goes unanswered, seven carriage returns follow before polling starts
            ' again.
            Assert.True(Receive(instrument, New String(CChar(vbCr), 7), 2000))
            Assert.True(Receive(instrument, vbCr & "p000" & vbCr))
            ' The reply carries a minus sign, which must reach txt_valore.
            instrument.Write("-001.50 2   " & vbCr)
            Assert.True(WaitFor(Function() Form.txt_valore.Text = "-001.50"))
            Assert.Equal("t", OnUi(Function() Form.Txt_UM1.Text))
        End Using
    End Sub

    <Fact>
    Sub FastPacketsSplitAcrossReadsAndStopAtTheLimit()
        Using instrument As SerialPort = StartWithInstrument(14)
            OnUi(Sub() Form.Option1.Checked = True)
            ' The write ends with a packet head, F0 20, whose body only comes in the next write.
            instrument.Write({&HF0, &H21, 2, 3, 4, 5, &HF0, &H20}, 0, 8)
            Assert.True(WaitFor(Function() Modulo1.pacchetti = 1))
            instrument.Write({0, 0, 4, 2, &HF0, &H20, 0, 0, 0, 1}, 0, 10)
            Assert.True(WaitFor(Function() Modulo1.pacchetti = 3))
            ' The packet joined across the two writes, with the bytes 0 0 4 2, is stored as 0.42.
            Assert.Equal(0.42, Modulo1.ValoriAcq(1))
            ' One packet short of the limit, so the next packet is the last one counted.
            OnUi(Sub() Modulo1.pacchetti = 499999)
            instrument.Write({&HF0, &H20, 0, 0, 0, 7, &HF0, &H20, 0, 0, 0, 8}, 0, 12)
            ' Reaching 500000 packets ends the run, so the packet holding 8 is not counted.
            Assert.True(WaitFor(Function() Form.Option2.Checked))
            Assert.Equal(500000, Modulo1.pacchetti)
            Assert.Equal(0.07, Modulo1.ValoriAcq(499999))
        End Using
    End Sub

End Class
