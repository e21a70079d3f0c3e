<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for all tests as its own start does: My.Application runs on a UI thread
''' of its own and shows My.Forms.frmMain, against the board stand-in in stubs/ (LD_LIBRARY_PATH).
''' The tests use the form's controls on that thread only. Message boxes are closed and their texts
''' kept. The form is never closed: its Closed handler ends the process.
''' </summary>
Friend Module Ui

    Public ReadOnly StateFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "sfp-tests-board-state")
    Public Const BoardPath As String = "\\?\hid#vid_0b6a&pid_0f22#7&2b3c4d5e&0&0000#{4d1e55b2-f16f-11cf-88cb-001111000030}"
    ''' <summary>
    ''' The captions and selections that frmMain_Load left, and the message boxes it showed.
    ''' </summary>
    Public AtStart As String
    ''' <summary>
    ''' The texts of the message boxes closed since the last Run began.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly lazyForm As New Lazy(Of SFP_.frmMain)(AddressOf StartProgram)

    Public ReadOnly Property Form As SFP_.frmMain
        Get
            Return lazyForm.Value
        End Get
    End Property

    Private Function StartProgram() As SFP_.frmMain
        Dim shown As New ManualResetEvent(False)
        Dim main As SFP_.frmMain = Nothing
        IO.File.WriteAllText(StateFile, "")
        Environment.SetEnvironmentVariable("SFP_BOARD_STATE", StateFile)
        Dim uiThread As New Thread(
            Sub()
                main = SFP_.My.MyProject.Forms.frmMain
                AddHandler main.Shown, Sub() shown.Set()
                SFP_.My.MyProject.Application.Run(New String() {})
            End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        Do Until shown.WaitOne(50)
            If main IsNot Nothing AndAlso main.IsHandleCreated Then main.Invoke(New Action(AddressOf CloseMessageBoxes))
        Loop
        AtStart = CStr(main.Invoke(Function() String.Join("|", main.TXENABLE.Text, main.RS0.Text, main.RS1.Text,
            main.Registers.SelectedIndex, main.Mode.SelectedIndex, main.MemCom.SelectedIndex, main.StatusWin.SelectedIndex,
            main.InitPCB.Enabled, String.Join(";", Messages))))
        Return main
    End Function

    ''' <summary>
    ''' Writes the stand-in's state file, once the program has started with board and module in:
    ''' what a person has done to the board by hand.
    ''' </summary>
    Public Sub SetBoard(words As String)
        Dim started = Form
        IO.File.WriteAllText(StateFile, words)
    End Sub

    ''' <summary>
    ''' Starts action on the UI thread and returns at once; Finish waits for it.
    ''' </summary>
    Public Function Begin(action As Action) As IAsyncResult
        Messages.Clear()
        Return Form.BeginInvoke(action)
    End Function

    ''' <summary>
    ''' Waits until the action has returned, closing the message boxes it shows, and gives the
    ''' texts of those shown since it began.
    ''' </summary>
    Public Function Finish(pending As IAsyncResult) As List(Of String)
        Do Until pending.IsCompleted
            Form.Invoke(New Action(AddressOf CloseMessageBoxes))
            Thread.Sleep(20)
        Loop
        Form.EndInvoke(pending)
        Return Messages.ToList()
    End Function

    Public Function Run(action As Action) As List(Of String)
        Return Finish(Begin(action))
    End Function

    ''' <summary>
    ''' Runs action and fails if it showed a message box.
    ''' </summary>
    Public Sub Quiet(action As Action)
        Assert.Empty(Run(action))
    End Sub

    Public Function Read(Of T)(value As Func(Of T)) As T
        Return CType(Form.Invoke(value), T)
    End Function

    ''' <summary>
    ''' Waits, with the UI thread running and its message boxes closed, until condition holds.
    ''' </summary>
    Public Sub WaitFor(condition As Func(Of Boolean))
        Dim deadline = DateTime.Now.AddSeconds(30)
        Do Until Read(condition)
            Assert.True(DateTime.Now < deadline, "timed out")
            Form.Invoke(New Action(AddressOf CloseMessageBoxes))
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Initialize with the board in the given state, as a person presses it.
    ''' </summary>
    Public Function Initialize(words As String) As List(Of String)
        SetBoard(words)
        Return Run(Sub() Form.InitPCB.PerformClick())
    End Function

    ''' <summary>
    ''' One tick of the poll timer, as the timer gives it.
    ''' </summary>
    Public Function Tick() As List(Of String)
        Return Run(Sub() GetType(Windows.Forms.Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.UpdateT, {EventArgs.Empty}))
    End Function

    ''' <summary>
    ''' A mouse click on a control that has no PerformClick, such as a bit box.
    ''' </summary>
    Public Sub Click(target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Hands OnDeviceChange a WM_DEVICECHANGE as Windows builds it: wParam the event, lParam a
    ''' DEV_BROADCAST_DEVICEINTERFACE naming the device in UTF-16.
    ''' </summary>
    Public Function DeviceChange(eventType As Integer, path As String) As List(Of String)
        Dim name = Text.Encoding.Unicode.GetBytes(path & ChrW(0))
        Dim broadcast = Marshal.AllocHGlobal(28 + name.Length)
        Try
            Marshal.WriteInt32(broadcast, 0, 28 + name.Length)
            Marshal.WriteInt32(broadcast, 4, 5)
            Marshal.WriteInt32(broadcast, 8, 0)
            Marshal.Copy(New Guid("4d1e55b2-f16f-11cf-88cb-001111000030").ToByteArray(), 0, IntPtr.Add(broadcast, 12), 16)
            Marshal.Copy(name, 0, IntPtr.Add(broadcast, 28), name.Length)
            Return Run(Sub() Form.OnDeviceChange(Message.Create(Form.Handle, &H219, New IntPtr(eventType), broadcast)))
        Finally
            Marshal.FreeHGlobal(broadcast)
        End Try
    End Function

    ''' <summary>
    ''' Writes one byte through the module memory panel; table is MemCom's index.
    ''' </summary>
    Public Sub WriteByteAt(table As Integer, address As String, data As String)
        Quiet(Sub()
                  Form.MemCom.SelectedIndex = table
                  Form.ByteAdd.Text = address
                  Form.ByteData.Text = data
                  Form.cmdWRByte.PerformClick()
              End Sub)
    End Sub

    ''' <summary>
    ''' Writes bytes in pairs from address on through the module memory panel's two-byte write.
    ''' </summary>
    Public Sub WritePairs(table As Integer, address As Integer, ParamArray bytes() As Integer)
        For i = 0 To bytes.Length - 1 Step 2
            Dim at = Hex(address + i), high = Hex(bytes(i)), low = Hex(bytes(i + 1))
            Quiet(Sub()
                      Form.MemCom.SelectedIndex = table
                      Form.Add2Byte.Text = at
                      Form.Data2ByteH.Text = high
                      Form.Data2ByteL.Text = low
                      Form.cmdWrByte2.PerformClick()
                  End Sub)
        Next
    End Sub

    Public Function ReadByteAt(table As Integer, address As String) As String
        Quiet(Sub()
                  Form.MemCom.SelectedIndex = table
                  Form.ByteAdd.Text = address
                  Form.ByteData.Text = ""
                  Form.cmdRDByte.PerformClick()
              End Sub)
        Return Read(Function() Form.ByteData.Text)
    End Function

    Public Function Items(list As ListBox) As String
        Return String.Join(vbLf, list.Items.Cast(Of Object))
    End Function

    Private Sub CloseMessageBoxes()
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
            Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(box)))
                box.Close()
            End If
        Next
    End Sub

End Module
