Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs WinTest1's window on a thread of its own with a message loop, as the program does, and
''' lets the tests act on it there and answer its dialogs.
''' </summary>
Module Program
    Private Pump As Control

    ''' <summary>Form2's default instance on the window's thread; My.Forms keeps one for each thread.</summary>
    ReadOnly Property Form As WinTest1.Form2
        Get
            If Pump IsNot Nothing AndAlso Pump.InvokeRequired Then Return OnUi(Function() WinTest1.My.MyProject.Forms.Form2)
            Return WinTest1.My.MyProject.Forms.Form2
        End Get
    End Property

    ReadOnly Property AppFolder As String
        Get
            Return WinTest1.My.MyProject.Application.Info.DirectoryPath
        End Get
    End Property

    ReadOnly Property DataFolder As String
        Get
            Return Path.Combine(AppFolder, "Dati")
        End Get
    End Property

    Sub OnUi(action As Action)
        If Pump Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim loopThread As New Thread(Sub()
                                             Pump = New Control()
                                             Pump.CreateControl()
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
            loopThread.IsBackground = True
            loopThread.SetApartmentState(ApartmentState.STA)
            loopThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        Pump.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Function OnUi(Of T)(read As Func(Of T)) As T
        Dim result As T
        OnUi(Sub() result = read())
        Return result
    End Function

    ''' <summary>
    ''' Starts the program afresh, as WinTest1.exe does, with the shipped setup.dat (or the lines
    ''' given), an empty Dati folder and no prova.txt.
    ''' </summary>
    Sub StartProgram(Optional setupLines As String() = Nothing)
        OnUi(Sub() WinTest1.My.MyProject.Forms.Form2 = Nothing)
        Dim setupFile As String = Path.Combine(AppFolder, "setup.dat")
        If setupLines Is Nothing Then
            File.Copy(Path.Combine(AppFolder, "setup.default"), setupFile, True)
        Else
            File.WriteAllLines(setupFile, setupLines)
        End If
        If Directory.Exists(DataFolder) Then Directory.Delete(DataFolder, True)
        Directory.CreateDirectory(DataFolder)
        File.Delete(Path.Combine(AppFolder, "prova.txt"))
        OnUi(Sub() Form.Show())
    End Sub

    ''' <summary>Waits up to the given time for a condition read on the window's thread.</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 5000) As Boolean
        Dim deadline As Date = Now.AddMilliseconds(milliseconds)
        Do
            If OnUi(condition) Then Return True
            Thread.Sleep(50)
        Loop While Now < deadline
        Return False
    End Function

    ''' <summary>Types the answer in the next file dialog shown and presses its Open or Save button.</summary>
    Sub AnswerFileDialog(dialog As FileDialog, answer As String)
        Dim fields As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim box = CType(GetType(FileDialog).GetField("fileNameComboBox", fields).GetValue(dialog), ComboBox)
        Dim accept = CType(GetType(FileDialog).GetField("openSaveButton", fields).GetValue(dialog), Button)
        WhenShown(Function() box.Visible AndAlso box.IsHandleCreated,
                  Sub()
                      box.Text = answer
                      accept.PerformClick()
                  End Sub)
    End Sub

    ''' <summary>Closes the next message box shown and returns its text through the given list.</summary>
    Sub AnswerMessageBox(texts As List(Of String))
        Dim box As Form = Nothing
        WhenShown(Function()
                      box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                      Return box IsNot Nothing AndAlso box.Visible
                  End Function,
                  Sub()
                      texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                      box.Close()
                  End Sub)
    End Sub

    Private Sub WhenShown(shown As Func(Of Boolean), answer As Action)
        OnUi(Sub()
                 Dim poll As New Windows.Forms.Timer With {.Interval = 100}
                 AddHandler poll.Tick, Sub()
                                           If shown() Then
                                               poll.Stop()
                                               answer()
                                           End If
                                       End Sub
                 poll.Start()
             End Sub)
    End Sub

    Function ReadData(name As String) As String()
        Return File.ReadAllLines(Path.Combine(DataFolder, name))
    End Function

    ''' <summary>Raises a control's Leave event, as moving the focus away does.</summary>
    Sub Leave(box As Control)
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    Function Pixels(picture As Bitmap) As HashSet(Of Integer)
        Dim found As New HashSet(Of Integer)
        For x As Integer = 0 To picture.Width - 1
            For y As Integer = 0 To picture.Height - 1
                found.Add(picture.GetPixel(x, y).ToArgb())
            Next
        Next
        Return found
    End Function

    ''' <summary>The colours of the graph as drawn now.</summary>
    Function GraphColors() As HashSet(Of Integer)
        Dim picture As String = Path.GetTempFileName()
        OnUi(Sub() Form.AxNTGraph1.SaveAs(picture))
        Using drawn As New Bitmap(picture)
            Return Pixels(drawn)
        End Using
    End Function

    ''' <summary>Picks the folder in the next folder dialog shown and presses its OK button.</summary>
    Sub AnswerFolderDialog(dialog As FolderBrowserDialog, folder As String)
        Dim accept = CType(GetType(FolderBrowserDialog).GetField("okButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button)
        WhenShown(Function() accept.Visible AndAlso accept.IsHandleCreated,
                  Sub()
                      dialog.SelectedPath = folder
                      accept.PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' Starts the program with the given instrument on COM9, the program's end of the test
    ''' command's pseudo-terminal pair, and opens the instrument's end, INSTRUMENT9.
    ''' </summary>
    Function StartWithInstrument(instrument As Integer) As IO.Ports.SerialPort
        Environment.CurrentDirectory = AppFolder
        Dim setup As String() = File.ReadAllLines(Path.Combine(AppFolder, "setup.default"))
        setup(0) = instrument.ToString()
        setup(2) = "8"
        StartProgram(setup)
        Return OpenInstrument()
    End Function

    Function OpenInstrument() As IO.Ports.SerialPort
        Dim port As New IO.Ports.SerialPort("INSTRUMENT9")
        port.Open()
        port.DiscardInBuffer()
        Return port
    End Function

    ''' <summary>Reads what the program sends until the expected text has come.</summary>
    Function Receive(port As IO.Ports.SerialPort, expected As String, Optional milliseconds As Integer = 3000) As Boolean
        Dim received As String = ""
        Dim deadline As Date = Now.AddMilliseconds(milliseconds)
        Do Until received.Contains(expected) OrElse Now > deadline
            If port.BytesToRead > 0 Then received &= port.ReadExisting()
            Thread.Sleep(10)
        Loop
        Return received.Contains(expected)
    End Function
End Module
