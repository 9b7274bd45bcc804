' Stand-in for the force, torque and pressure instruments that WinTest1 reads on a COM port, which
' can't be had here. It plays the instrument named on its command line: it reads the commands that
' WinTest1 sends from its standard input, writes each one to its standard error, and writes what
' the instrument sends to its standard output, in the formats that WinTest1's parsers read. The
' start script joins it to the COM port through a pseudo-terminal. The value it reports is a slow
' wave, changed by the unit, resolution, zero and peak commands.
Imports System.IO
Imports System.Threading

Module Instrument
    Private ReadOnly Output As Stream = Console.OpenStandardOutput()
    Private ReadOnly Started As Date = Now
    Private Kind As String
    Private UnitCode As Integer
    Private Resolution As Integer = 1
    Private ZeroOffset As Double
    Private ZeroOn, PositivePeak, NegativePeak As Boolean
    Private Peak As Double

    Sub Main(args As String())
        Kind = If(args.Length > 0, args(0), "JET")
        Dim listener As New Thread(AddressOf ReadCommands) With {.IsBackground = True}
        listener.Start()
        Select Case Kind
            Case "BIT02B", "PGE", "IDROSCAN", "DFX", "JET", "DFP", "BTR2", "DFW2"
                listener.Join()
            Case "LabDMM", "DFI", "BIT02", "DNA"
                Repeat(Function() TextReply(Reading(), UnitCode.ToString("00") & Space(8)), 100)
            Case "BTR", "DTR", "DFIF", "DTRB", "BTRB"
                Repeat(AddressOf TorquePacket, 50)
            Case "DFXFast"
                Repeat(AddressOf FastPacket, 5)
            Case Else
                Console.Error.WriteLine("Unknown instrument: " & Kind)
        End Select
    End Sub

    Private Sub Repeat(packet As Func(Of Byte()), milliseconds As Integer)
        Do
            Send(packet())
            Thread.Sleep(milliseconds)
        Loop
    End Sub

    Private Sub Send(bytes As Byte())
        SyncLock Output
            Output.Write(bytes, 0, bytes.Length)
            Output.Flush()
        End SyncLock
    End Sub

    ''' <summary>Takes the commands, each between carriage returns; p000 asks a polled instrument for a reply.</summary>
    Private Sub ReadCommands()
        Dim input As Stream = Console.OpenStandardInput()
        Dim command As String = ""
        Dim received As Integer = input.ReadByte()
        Do While received >= 0
            If received = 13 Then
                If command <> "" Then Execute(command)
                command = ""
            Else
                command &= Chr(received)
            End If
            received = input.ReadByte()
        Loop
    End Sub

    Private Sub Execute(command As String)
        Console.Error.WriteLine(command)
        Dim setting As Integer = AscW(command(command.Length - 1)) - AscW("0")
        Select Case command.Substring(0, Math.Min(3, command.Length))
            Case "p00"
                ' Sign and six characters, a space, the unit code, padded to 13 bytes with the CR.
                Send(TextReply(Reading(), " " & UnitCode & Space(3)))
            Case "p10"
                UnitCode = setting
            Case "p30"
                If setting >= 0 And setting <= 3 Then Resolution = {1, 2, 5, 10}(setting)
            Case "p60"
                ZeroOn = setting = 1
                ZeroOffset = If(ZeroOn, Wave(), 0)
            Case "p70"
                PositivePeak = setting = 1
                Peak = Wave() - ZeroOffset
            Case "p80"
                NegativePeak = setting = 1
                Peak = Wave() - ZeroOffset
        End Select
    End Sub

    Private Function Wave() As Double
        Return 50 + 40 * Math.Sin((Now - Started).TotalSeconds / 3)
    End Function

    ''' <summary>The value shown, in hundredths, after zero, peak hold and resolution.</summary>
    Private Function Reading() As Integer
        Dim value As Double = Wave() - ZeroOffset
        If PositivePeak Then Peak = Math.Max(Peak, value) : value = Peak
        If NegativePeak Then Peak = Math.Min(Peak, value) : value = Peak
        Return CInt(Math.Round(value * 100 / Resolution)) * Resolution
    End Function

    Private Function TextReply(hundredths As Integer, tail As String) As Byte()
        Dim value As String = If(hundredths < 0, "-", "+") & (Math.Abs(hundredths) / 100).ToString("000.00", Globalization.CultureInfo.InvariantCulture)
        Return System.Text.Encoding.ASCII.GetBytes(value & tail & vbCr)
    End Function

    ''' <summary>&amp;HFF, then sign, decimals code and the top bits, then the value's lower nibbles.</summary>
    Private Function TorquePacket() As Byte()
        Dim hundredths As Integer = Reading()
        Dim magnitude As Integer = Math.Abs(hundredths)
        Dim first As Integer = &H20 Or ((magnitude >> 16) And &H7) Or If(hundredths < 0, &H8, 0)
        Return {&HFF, CByte(first), CByte((magnitude >> 12) And &HF), CByte((magnitude >> 8) And &HF), CByte((magnitude >> 4) And &HF), CByte(magnitude And &HF), 0}
    End Function

    ''' <summary>A header with 1111 above the sign and the unit code, then five decimal digits, the first with the decimals code.</summary>
    Private Function FastPacket() As Byte()
        Dim hundredths As Integer = Reading()
        Dim digits As String = Math.Abs(hundredths).ToString("00000")
        Dim packet(5) As Byte
        packet(0) = CByte(&HF0 Or If(hundredths < 0, &H8, 0) Or (UnitCode And &H7))
        For i As Integer = 0 To 4
            packet(i + 1) = CByte(AscW(digits(i)) - AscW("0"))
        Next
        packet(1) = CByte(packet(1) Or &H20)
        Return packet
    End Function
End Module
