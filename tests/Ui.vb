Imports System.Windows.Forms

''' <summary>
''' Drives the program's forms as its user does, on a display (Xvfb) with xdotool, and makes the
''' settings and the small MSG files that the tests need.
''' </summary>
Friend Module Ui
    ''' <summary>The folder of NB12MSG.exe, where MSGView keeps Config.ini.</summary>
    Friend ReadOnly ProgramDir As String = IO.Path.GetDirectoryName(GetType(NB12MSG.Form1).Assembly.Location)
    Friend ReadOnly ConfigPath As String = IO.Path.Combine(ProgramDir, "Config.ini")

    Friend Function ConfigText(ByVal Language As String, ByVal AutoConvert As String) As String
        Return "[GameInfo]" & vbLf & "Language=" & Language & vbLf & "AutoConvert=" & AutoConvert & vbLf
    End Function

    Friend Sub WriteConfig(ByVal Language As String, ByVal AutoConvert As String)
        IO.File.WriteAllText(ConfigPath, ConfigText(Language, AutoConvert))
    End Sub

    ''' <summary>
    ''' Writes a *.n12 file as Form1 reads it: HeaderOffset = 16 at position 5, the count at
    ''' HeaderOffset + 1, the offset table at HeaderOffset + 13 (its last entry the end offset), then
    ''' the texts and two zero bytes.
    ''' </summary>
    Friend Function MsgFile(ByVal CodePage As Integer, ByVal ParamArray Texts() As String) As String
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".n12")
        Dim Enc As Text.Encoding = Text.Encoding.GetEncoding(CodePage)
        Using W As New IO.BinaryWriter(IO.File.Create(Path))
            W.Write(New Byte(3) {}) : W.Write(16) : W.Write(New Byte(7) {}) : W.Write(Texts.Length + 1) : W.Write(New Byte(7) {})
            Dim Offset As Integer = 0
            W.Write(Offset)
            For Each T As String In Texts
                Offset += Enc.GetByteCount(T)
                W.Write(Offset)
            Next
            For Each T As String In Texts
                W.Write(Enc.GetBytes(T))
            Next
            W.Write(CShort(0))
        End Using
        Return Path
    End Function

    ''' <summary>A *.n12 file whose offset table ends past the end of the file.</summary>
    Friend Function BrokenMsgFile() As String
        Dim Path As String = MsgFile(950, "你好", "測試")
        Using W As New IO.FileStream(Path, IO.FileMode.Open)
            W.Position = 36
            W.Write(BitConverter.GetBytes(1000), 0, 4)
        End Using
        Return Path
    End Function

    ''' <summary>
    ''' Starts the program as its Main does, with My.Application.Run on a thread of its own, where
    ''' My.Forms gives it a new Form1. Runs the test on the main window once it is up, then closes
    ''' the windows.
    ''' </summary>
    Friend Sub Run(ByVal Test As Action(Of NB12MSG.Form1))
        Dim Failure As Exception = Nothing
        Dim UiThread As New Threading.Thread(
            Sub()
                AddHandler Application.ThreadException, Sub(s, e) Failure = If(Failure, e.Exception)
                WhenShown(Sub(Main)
                              Try
                                  Test(Main)
                              Catch ex As Exception
                                  Failure = If(Failure, ex)
                              End Try
                              For Each Open As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                                  Open.Close()
                              Next
                          End Sub)
                Try
                    NB12MSG.My.MyProject.Application.Run(New String() {})
                Catch ex As Exception
                    Failure = If(Failure, ex)
                End Try
            End Sub)
        UiThread.SetApartmentState(Threading.ApartmentState.STA)
        UiThread.Start()
        If Not UiThread.Join(120000) Then Throw New TimeoutException("the forms stopped answering")
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Lets the forms handle what is waiting for them: for 300 ms, or until Done (15 s at most).
    ''' </summary>
    Friend Sub Pump(Optional ByVal Done As Func(Of Boolean) = Nothing)
        Dim Until As Date = Date.Now.AddMilliseconds(If(Done Is Nothing, 300, 15000))
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until Date.Now > Until OrElse (Done IsNot Nothing AndAlso Done())
    End Sub

    ''' <summary>Runs xdotool with these words and waits for it.</summary>
    Friend Sub Xdotool(ByVal Words As String)
        Using P As Process = Process.Start("xdotool", Words)
            P.WaitForExit()
        End Using
    End Sub

    ''' <summary>Clicks (Times = 2: double-clicks) a point of Target, by default its middle.</summary>
    Friend Sub Click(ByVal Target As Control, Optional ByVal Times As Integer = 1, Optional ByVal Point As Drawing.Point? = Nothing)
        Dim At As Drawing.Point = Target.PointToScreen(If(Point, New Drawing.Point(Target.Width \ 2, Target.Height \ 2)))
        Xdotool("mousemove " & At.X & " " & At.Y & " click --repeat " & Times & " --delay 100 1")
        Pump()
    End Sub

    ''' <summary>Types a text that xdotool cannot type into Mono (CJK) by pasting it.</summary>
    Friend Sub Paste(ByVal Text As String)
        Clipboard.SetText(Text)
        Xdotool("key ctrl+a ctrl+v")
        Pump()
    End Sub

    ''' <summary>
    ''' Once the next window (a modal dialog or message box) is up, answers it: Answer is run on
    ''' it from the dialog's own message loop.
    ''' </summary>
    Friend Sub WhenShown(ByVal Answer As Action(Of Form))
        Dim Before As Integer = Application.OpenForms.Count
        Dim Seen As Integer = 0
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick,
            Sub()
                If Application.OpenForms.Count > Before AndAlso Application.OpenForms(Before).Visible Then Seen += 1
                If Seen < 2 Then Return
                T.Stop()
                Answer(Application.OpenForms(Before))
            End Sub
        T.Start()
    End Sub

    ''' <summary>檔案 → 載入MSG文件, with the path typed into the file dialog.</summary>
    Friend Sub LoadFile(ByVal F As NB12MSG.Form1, ByVal Path As String)
        WhenShown(Sub(Dialog)
                      Xdotool("type --delay 10 " & Path)
                      Xdotool("key Return")
                  End Sub)
        F.載入MSG文件.PerformClick()
        Pump()
    End Sub

    ''' <summary>
    ''' Double-clicks a row and, in 編輯文字, types Text and presses 替換字串. Gives back what
    ''' 原始字數, 目前字數 and 預覽 showed.
    ''' </summary>
    Friend Function EditRow(ByVal F As NB12MSG.Form1, ByVal Row As Integer, ByVal Text As String) As String()
        Dim Shown() As String = Nothing
        WhenShown(Sub(Dialog)
                      Dim Editor As NB12MSG.Form2 = Dialog
                      Click(Editor.TextBox1)
                      Paste(Text)
                      Shown = {Editor.Label2.Text, Editor.Label4.Text, Editor.TextBox2.Text}
                      Click(Editor.Button1)
                  End Sub)
        Dim Cell As Drawing.Rectangle = F.Data1.GetCellDisplayRectangle(2, Row, False)
        Click(F.Data1, 2, New Drawing.Point(Cell.X + 20, Cell.Y + Cell.Height \ 2))
        Pump(Function() Shown IsNot Nothing AndAlso Application.OpenForms.Count = 1)
        Return Shown
    End Function

    ''' <summary>Each row of the grid as "number,offset,text".</summary>
    Friend Function Rows(ByVal F As NB12MSG.Form1) As String()
        Return F.Data1.Rows.Cast(Of DataGridViewRow).Select(Function(R) String.Join(",", R.Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value))).ToArray()
    End Function

    ''' <summary>The text of a message box, as Mono's MessageBox form keeps it.</summary>
    Friend Function MessageText(ByVal Box As Form) As String
        Return Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)
    End Function
End Module
