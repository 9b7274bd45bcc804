Imports System.IO.Ports
Imports System.Threading
Imports WinTest1

''' <summary>
''' The reading jobs, through Form2's own serial code on COM9, with the test playing the instrument
''' on the other end of the test command's pseudo-terminal pair.
''' </summary>
Public Class InstrumentTests

    ''' <summary>
    ''' Joins the trimmed value box and the unit label with one space, read on the UI thread, so the
    ''' waits below can compare whole strings such as +012.34 MPa.
    ''' </summary>
    Private Shared Function Shown() As String
        Return OnUi(Function() Form.txt_valore.Text.Trim() & " " & Form.Txt_UM1.Text)
    End Function

    <Fact>
    Sub J2_PolledInstrumentAnswersP000()
        Using instrument As SerialPort = StartWithInstrument(15)
            ' Receive must see p000 framed by carriage returns before the reply is written, so the
            ' value shown can only come from an answer to the poll.
            Assert.True(Receive(instrument, vbCr & "p000" & vbCr))
            ' The reply is 13 bytes with the CR: +012.34, a space, unit code 3, three padding
            ' spaces and the CR, and the form must turn code 3 into MPa.
            instrument.Write("+012.34 3   " & vbCr)
            Assert.True(WaitFor(Function() Shown() = "+012.34 MPa"), Shown())
        End Using
        ' The adapter on COM7 is unplugged while p000 goes out: the window goes on answering.
        File.Delete(Path.Combine(AppFolder, "COM7"))
        ' A fresh pseudo-terminal pair is made with one end linked as COM7 in the program's
        ' folder; the wait below holds until the link exists, because choosing the port before
        ' then would find nothing to open.
        Dim adapter As Process = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=COM7 pty,raw,echo=0") With {.WorkingDirectory = AppFolder, .UseShellExecute = False})
        Assert.True(SpinWait.SpinUntil(Function() File.Exists(Path.Combine(AppFolder, "COM7")), 5000))
        Dim window As Form2 = Form
        OnUi(Sub()
                 ' Index 6 is COM7, just as index 9 is COM10 in J8; the port must be open on the
                 ' new link before the adapter is killed.
                 window.Cbo_COM.SelectedIndex = 6
                 Assert.True(window.MsComm1.IsOpen)
             End Sub)
        ' Killing the adapter removes the far end while polling goes on, and the one-second sleep
        ' lets some p000 writes reach the dead port.
        adapter.Kill()
        Thread.Sleep(1000)
        ' An empty delegate queued to the window must run within 5 s: if the UI thread were
        ' blocked on the dead port, the wait handle would time out and the assert would fail.
        Assert.True(window.BeginInvoke(New MethodInvoker(Sub() Return)).AsyncWaitHandle.WaitOne(5000))
    End Sub

    <Fact>
    Sub J3_StreamingInstrumentIsReadUnasked()
        Using instrument As SerialPort = StartWithInstrument(6)
            ' A streaming instrument sends without being asked, so no Receive comes first: the
            ' value, the two-digit unit code 03, eight spaces and the CR.
            instrument.Write("-045.60" & "03" & Space(8) & vbCr)
            Assert.True(WaitFor(Function() Shown() = "-045.60 bar"), Shown())
        End Using
    End Sub

    <Fact>
    Sub J4_BinaryTorquePacketsInTheChosenUnit()
        Using instrument As SerialPort = StartWithInstrument(2)
            ' Header &HFF, then &H20 with no sign bit and no top bits, then the nibbles 3, 0, 3
            ' and 9, which make &H3039 = 12345 hundredths, shown as +123.45.
            instrument.Write({&HFF, &H20, 3, 0, 3, 9, 0, 0}, 0, 8)
            Assert.True(WaitFor(Function() Shown() = "+123.45 Nm"), Shown())
            ' Changing only the unit choice must change both the figure and the unit label for the
            ' same packet.
            OnUi(Sub() Form.RadioButton2.Checked = True)
            instrument.Write({&HFF, &H20, 3, 0, 3, 9, 0, 0}, 0, 8)
            Assert.True(WaitFor(Function() Shown() = "+091.05 lbf"), Shown())
        End Using
    End Sub

    <Fact>
    Sub J5_FastStreamIsBufferedAndWrittenAtStop()
        Using instrument As SerialPort = StartWithInstrument(14)
            OnUi(Sub()
                     Form.Cbo_TimeAcqui.SelectedIndex = 1
                     Form.Txt_NomeFile.Text = "fast"
                     Form.Option1.Checked = True
                 End Sub)
            ' Three packets of six bytes each. &HF0 then 1,2,3,4,5, with &H20 on the first digit,
            ' gives 12345 hundredths = 123.45. &HF8 sets the sign bit and 0,0,0,5,0 gives -0.50.
            ' &HF1 changes the unit bits, and &H10 on the first digit of 0,0,0,0,7 gives one
            ' decimal, 0.7, shown in daN.
            instrument.Write({&HF0, &H21, 2, 3, 4, 5, &HF8, &H20, 0, 0, 5, 0, &HF1, &H10, 0, 0, 0, 7}, 0, 18)
            ' pacchetti counts the decoded packets; waiting for 3 makes sure all of them have been
            ' parsed before the shown value, which comes from the last packet, is checked.
            Assert.True(WaitFor(Function() Modulo1.pacchetti = 3), Modulo1.pacchetti.ToString())
            Assert.Equal("0.7 daN", Shown())
            OnUi(Sub() Form.Option2.Checked = True)
        End Using
        ' Skip(4) passes the four header lines, and each row is cut after its last separator so
        ' that the varying time field is left out.
        Dim rows As String() = ReadData("fast.txt").Skip(4).ToArray()
        Assert.Equal({" 0;123.45;", " 1;-0.5;", " 2;0.7;"}, rows.Select(Function(row) row.Substring(0, row.LastIndexOf(";") + 1)))
    End Sub

    <Fact>
    Sub J6_RemoteCommandsGoOutOnTheNextTick()
        Using instrument As SerialPort = StartWithInstrument(15)
            ' Each button must send its own command, so each Receive follows its own click; the
            ' Func reads the button on the UI thread.
            Dim buttons As New Dictionary(Of String, Func(Of Button)) From {
                {"p100", Function() Form.Com_psi}, {"p301", Function() Form.Com_Ris2}, {"p601", Function() Form.Com_ZeroOn},
                {"p700", Function() Form.Peak_Off}, {"p801", Function() Form.PeakN_On}}
            For Each pair As KeyValuePair(Of String, Func(Of Button)) In buttons
                OnUi(Sub() pair.Value.Invoke().PerformClick())
                Assert.True(Receive(instrument, vbCr & pair.Key & vbCr), pair.Key)
            Next
            ' After the switch to BTR2, index 7 of the unit list goes out as p107, the unit
            ' command ending in the chosen index.
            OnUi(Sub()
                     Form.cbo_ComStrum.Text = "BTR2"
                     Form.ComboBox1.SelectedIndex = 7
                 End Sub)
            Assert.True(Receive(instrument, vbCr & "p107" & vbCr))
        End Using
    End Sub

    <Fact>
    Sub J8_BaudRateAndComChoicesReopenThePort()
        Using instrument As SerialPort = StartWithInstrument(15)
            OnUi(Sub()
                     ' Index 2 gives 19200 baud and the port stays open. COM10, at index 9, has no
                     ' device, so the port is left closed. Index 8 brings back COM9, the test's
                     ' port, which opens again.
                     Form.cbo_Settings.SelectedIndex = 2
                     Assert.Equal(19200, Form.MsComm1.BaudRate)
                     Assert.True(Form.MsComm1.IsOpen)
                     Form.Cbo_COM.SelectedIndex = 9
                     Assert.Equal("COM10", Form.MsComm1.PortName)
                     Assert.False(Form.MsComm1.IsOpen)
                     Form.Cbo_COM.SelectedIndex = 8
                     Assert.True(Form.MsComm1.IsOpen)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub J23_AutomaticModeSetsTheUnitLogsAndExports()
        StartProgram()
        Using instrument As SerialPort = OpenInstrument()
            ' A second WinTest1 process runs unattended from its command line, with unit 3, the
            ' port and the output file autorun set by its options; it must end within the 40 s the
            ' loop allows.
            Dim automatic As Process = Process.Start(New ProcessStartInfo("mono", "WinTest1.exe /ta 7 /sec 2 /min 0 /hour 0 /of autorun /um 3 /com 8 /baud 1 /str 15") With {
                .WorkingDirectory = AppFolder, .UseShellExecute = False})
            Dim unitCode As Integer = 0
            Dim received As String = ""
            Dim deadline As Date = Now.AddSeconds(40)
            ' The test plays the polled instrument. Every 20 ms it gathers bytes and notes p103 as
            ' the unit being set to 3. It answers each p000 at the end of the buffer with +012.34
            ' and the unit code known so far. Clearing the buffer makes sure each poll is answered
            ' only once.
            Do Until automatic.HasExited OrElse Now > deadline
                Thread.Sleep(20)
                If instrument.BytesToRead > 0 Then received &= instrument.ReadExisting()
                If received.Contains(vbCr & "p103" & vbCr) Then unitCode = 3
                If received.EndsWith(vbCr & "p000" & vbCr) Then
                    instrument.Write("+012.34 " & unitCode & "   " & vbCr)
                    received = ""
                End If
            Loop
            Assert.True(automatic.HasExited)
            Assert.Equal(3, unitCode)
        End Using
        Dim rows As String() = ReadData("autorun.csv")
        Assert.Equal("N°;Value (MPa);Time (s);", rows(3))
        ' Four header lines and one to four data rows are expected, and every row holds the reply
        ' written with three decimals.
        Assert.InRange(rows.Length, 5, 8)
        Assert.All(rows.Skip(4), Sub(row) Assert.Contains(";12.340;", row))
        ' A run started by hand while an automatic start is pending, as a full command line
        ' leaves it, ends at Stop.
        StartProgram()
        OnUi(Sub()
                 ' The private StartTest flag is forced True through reflection to leave an
                 ' automatic start pending; a run started and stopped by hand must still enable
                 ' the time list again.
                 GetType(Form2).GetField("StartTest", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Form, True)
                 Form.Option1.Checked = True
                 Form.Option2.Checked = True
                 Assert.True(Form.Cbo_TimeAcqui.Enabled)
             End Sub)
    End Sub

End Class
