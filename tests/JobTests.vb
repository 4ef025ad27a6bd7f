Imports System.Windows.Forms
Imports Xunit

''' <summary>Each job of the program, driven through its forms as the program joins them.</summary>
Public Class JobTests
    ''' <summary>
    ''' Each Run starts a fresh program, so the menu ticks come from whatever Config.ini holds when
    ''' the main form loads: Language 932 ticks 日文版, and AutoConvert 1 ticks 自動字元轉換.
    ''' </summary>
    <Fact>
    Public Sub Start_TicksWhatConfigSays()
        WriteConfig("932", "1")
        Run(Sub(F) Assert.Equal({False, True, True}, {F.中文版ToolStripMenuItem.Checked, F.日文版ToolStripMenuItem.Checked, F.自動字元轉換ToolStripMenuItem.Checked}))
        WriteConfig("950", "0")
        Run(Sub(F) Assert.Equal({True, False, False}, {F.中文版ToolStripMenuItem.Checked, F.日文版ToolStripMenuItem.Checked, F.自動字元轉換ToolStripMenuItem.Checked}))
    End Sub

    <Fact>
    Public Sub GameLanguage_WritesItsCodePageAndKeepsTheOtherKey()
        WriteConfig("950", "1")
        Run(Sub(F)
                ' The whole file is compared, so the click must rewrite Language alone and leave
                ' AutoConvert=1 in the same layout ConfigText produces.
                F.日文版ToolStripMenuItem.PerformClick()
                Assert.Equal(ConfigText("932", "1"), IO.File.ReadAllText(ConfigPath))
                Assert.False(F.中文版ToolStripMenuItem.Checked)
                F.中文版ToolStripMenuItem.PerformClick()
                Assert.Equal(ConfigText("950", "1"), IO.File.ReadAllText(ConfigPath))
                Assert.False(F.日文版ToolStripMenuItem.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub Load_FillsTheGridInTheGameLanguage()
        WriteConfig("950", "0")
        ' In Big5 these texts take 4, 8 and 12 bytes, so the table holds offsets 0, 4, 12 and 24.
        Dim Path As String = MsgFile(950, "你好", "測試文字", "宮本武藏說話")
        Run(Sub(F)
                ' A load that fails leaves no file open to fail the next one.
                Assert.ThrowsAny(Of ArgumentException)(Sub() LoadFile(F, BrokenMsgFile()))
                LoadFile(F, Path)
                ' The fourth row comes from the table's last entry, the end offset 24; it has no
                ' number and no text.
                Assert.Equal({"0,0,你好", "1,4,測試文字", "2,12,宮本武藏說話", ",24,"}, Rows(F))
                Assert.False(F.Data1.Rows(3).Visible)
                Assert.Equal(Path, F.ToolStripStatusLabel1.Text)
                Assert.True(F.儲存MSG變更.Enabled)
                ' A second load replaces the rows, here in the code page of 日文版.
                F.日文版ToolStripMenuItem.PerformClick()
                LoadFile(F, MsgFile(932, "こんにちは", "織田信長"))
                ' In code page 932 the five kana take 10 bytes, so the second text starts at 10
                ' and the end offset is 18.
                Assert.Equal({"0,0,こんにちは", "1,10,織田信長", ",18,"}, Rows(F))
            End Sub)
    End Sub

    <Fact>
    Public Sub Edit_ReplacesTheTextAndMovesTheLaterOffsets()
        WriteConfig("950", "0")
        Run(Sub(F)
                LoadFile(F, MsgFile(950, "你好", "測試文字", "宮本"))
                ' EditRow gives back 原始字數, 目前字數 and 預覽: the old text took 8 Big5 bytes and the new
                ' one takes 10.
                Assert.Equal({"8", "10", "你好嗎世界"}, EditRow(F, 1, "你好嗎世界"))
                ' The edit grows row 1 by 10 - 8 = 2 bytes, so row 2 moves from 12 to 14 and the
                ' end offset from 16 to 18.
                Assert.Equal({"0,0,你好", "1,4,你好嗎世界", "2,14,宮本", ",18,"}, Rows(F))
                ' Below the last text, where the hidden end row is, nothing opens.
                Dim Opened As Form = Nothing
                ' WhenShown is armed before the click, so any editor that opened would be recorded
                ' and closed rather than left waiting.
                WhenShown(Sub(Dialog)
                              Opened = Dialog
                              Dialog.Close()
                          End Sub)
                Dim Last As Drawing.Rectangle = F.Data1.GetRowDisplayRectangle(2, False)
                ' The point lies half a row below row 2's bottom, where the hidden end row would
                ' be drawn.
                Click(F.Data1, 2, New Drawing.Point(Last.X + 100, Last.Bottom + Last.Height \ 2))
                Pump()
                Assert.Null(Opened)
            End Sub)
    End Sub

    <Fact>
    Public Sub Save_KeepsABackupAndWritesTheEditedTexts()
        WriteConfig("950", "0")
        Dim Path As String = MsgFile(950, "你好", "測試文字", "宮本")
        Dim Before() As Byte = IO.File.ReadAllBytes(Path)
        Run(Sub(F)
                LoadFile(F, Path)
                EditRow(F, 1, "你好嗎世界")
                F.儲存MSG變更.PerformClick()
                ' The backup must hold the bytes as they were before the edit, not a copy of the
                ' new file.
                Assert.Equal(Before, IO.File.ReadAllBytes(Path & ".bak"))
                ' The texts start at byte 44, after the table, and take 18 bytes now; two zero bytes end them.
                Assert.Equal(New Byte() {0, 0}, IO.File.ReadAllBytes(Path).Skip(44 + 18).ToArray())
                LoadFile(F, Path)
                Assert.Equal({"0,0,你好", "1,4,你好嗎世界", "2,14,宮本", ",18,"}, Rows(F))
                ' Nor does a save that fails on what a failed load left.
                Assert.ThrowsAny(Of ArgumentException)(Sub() LoadFile(F, BrokenMsgFile()))
                ' The save is expected to throw, and the load that follows must still open the
                ' good file.
                Assert.ThrowsAny(Of Exception)(Sub() F.儲存MSG變更.PerformClick())
                LoadFile(F, Path)
                Assert.Equal("0,0,你好", Rows(F)(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub Search_SelectsEachMatchInTurnAndSaysWhenThereIsNone()
        WriteConfig("950", "0")
        Dim Texts(99) As String
        For A As Integer = 0 To 99
            Texts(A) = "第" & A & "句"
        Next
        Texts(3) = "找到我"
        Texts(70) = "也找到我"
        Run(Sub(F)
                LoadFile(F, MsgFile(950, Texts))
                F.搜尋字串ToolStripMenuItem.PerformClick()
                Dim Search As NB12MSG.Form3 = NB12MSG.My.MyProject.Forms.Form3
                Click(Search.TextBox1)
                Paste("找到我")
                ' After the match at row 70, the search wraps back to the first match at row 3.
                For Each Row As Integer In {3, 70, 3}
                    Click(Search.Button1)
                    Assert.True(F.Data1.Rows(Row).Selected)
                    Assert.Equal(Row, F.Data1.FirstDisplayedScrollingRowIndex)
                Next
                Dim Said As String = Nothing
                WhenShown(Sub(Box)
                              Said = MessageText(Box)
                              Xdotool("key Return")
                          End Sub)
                Click(Search.TextBox1)
                Paste("沒有這句")
                Click(Search.Button1)
                ' The message box is modal, so its text is read inside its own loop, and the test
                ' waits until that handler has run.
                Pump(Function() Said IsNot Nothing)
                Assert.StartsWith("搜尋的字串找不到", Said)
            End Sub)
    End Sub

    <Fact>
    Public Sub AutoConvert_TurnsSimplifiedIntoTraditionalInThePreview()
        WriteConfig("950", "0")
        Dim Big5 As Text.Encoding = Text.Encoding.GetEncoding(950)
        Run(Sub(F)
                LoadFile(F, MsgFile(950, "你好", "測試"))
                F.自動字元轉換ToolStripMenuItem.PerformClick()
                Assert.Equal(ConfigText("950", "1"), IO.File.ReadAllText(ConfigPath))
                ' With conversion on, the preview shows the traditional text. 原始字數 is 4 because
                ' row 0 held the 4 Big5 bytes of 你好, and 7 characters at 2 bytes each give 14.
                Assert.Equal({"4", "14", "織田信長與國家"}, EditRow(F, 0, "织田信长与国家"))
                F.自動字元轉換ToolStripMenuItem.PerformClick()
                Assert.Equal(ConfigText("950", "0"), IO.File.ReadAllText(ConfigPath))
                ' Unconverted, the characters that Big5 lacks come through its round trip as "?".
                Dim Stored() As Byte = Big5.GetBytes("织田信长与国家")
                ' Row 0 now stores the converted text from the edit above, so 原始字數 is 14.
                Assert.Equal({"14", CStr(Stored.Length), Big5.GetString(Stored)}, EditRow(F, 0, "织田信长与国家"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Help_OpensReadMeBesideTheProgramInNotepad()
        ' A Notepad of the test's own, first on PATH, copies the file it is given to Shown.
        Dim Bin As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim Shown As String = IO.Path.Combine(Bin, "shown.txt")
        ' Before copying, the script turns each backslash in its arguments into a slash, so a path
        ' written with backslashes still names the file.
        IO.File.WriteAllText(IO.Path.Combine(Bin, "Notepad"), "#!/bin/sh" & vbLf & "cp ""$(printf '%s' ""$*"" | tr '\\' /)"" " & Shown & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(Bin, "Notepad")).WaitForExit()
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting Bin first on PATH makes the program find this Notepad instead of any other; the
        ' Finally block restores PATH for later tests.
        Environment.SetEnvironmentVariable("PATH", Bin & ":" & OldPath)
        Try
            Run(Sub(F)
                    F.使用說明ToolStripMenuItem.PerformClick()
                    Pump(Function() IO.File.Exists(Shown))
                End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", OldPath)
        End Try
        ' The comparison runs after Run has closed the forms, once the script has written Shown.
        Assert.Equal(IO.File.ReadAllText(IO.Path.Combine(ProgramDir, "ReadMe.txt")), IO.File.ReadAllText(Shown))
    End Sub

    <Fact>
    Public Sub About_ShowsTheBuild()
        Dim Said As String = Nothing
        Run(Sub(F)
                ' The about box is modal, so PerformClick does not return until the box is
                ' answered; the handler must be armed before the click.
                WhenShown(Sub(Box)
                              Said = MessageText(Box)
                              Xdotool("key Return")
                          End Sub)
                F.關於本程式ToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Contains("Build 8.1.4.1", Said)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheMainWindow()
        Run(Sub(F)
                F.結束ToolStripMenuItem.PerformClick()
                ' The menu item closes the main window, and closing a form shown without
                ' ShowDialog disposes it.
                Assert.True(F.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub Resize_TheGridFollowsTheWindow()
        Run(Sub(F)
                F.Size = New Drawing.Size(900, 700)
                Pump()
                ' At 900 by 700 the grid ends up 8 pixels narrower and 80 pixels shorter than the
                ' window.
                Assert.Equal(New Drawing.Size(892, 620), F.Data1.Size)
            End Sub)
    End Sub
End Class
