''' <summary>
''' Loads a binary message file into the grid Data1, showing each message's index, its offset
''' relative to TextStart and its text decoded with the code page held in the Language setting (950
''' or 932, set from the menu). Saving copies the file to a .bak file, cuts the file back to its
''' header and offset table, then rewrites the offsets from column 1 and the encoded text from
''' column 2, ending with two zero bytes. Saving depends on the HeaderOffset and TextStart values
''' from the most recent load, which is why the save item is only enabled after a load. The
''' remaining handlers store settings, open other forms or resize the grid.
''' </summary>
Public Class Form1
    Dim Config As New MSGView
    Dim MSG() As Byte
    Dim TextStart As Integer
    Dim GameLan As Integer
    Dim HeaderOffset As Integer
    Dim MSGCount As Integer, MSGLen As Integer, MSGIndex As Integer, NextMSGIndex As Integer, MSGIndexEnd As Integer
    Private Sub 載入MSG文件_Click(sender As Object, e As EventArgs) Handles 載入MSG文件.Click
        If OpenFile1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Data1.Rows.Clear()
            ' GameLan is used as a code page number for Encoding.GetEncoding when decoding text.
            GameLan = Config.讀取設定("Language")
            FileOpen(1, OpenFile1.FileName, OpenMode.Binary)
            Try
                ' Reading into an Integer takes four bytes, so HeaderOffset comes from bytes 5 to
                ' 8 and MSGCount from the four bytes at HeaderOffset + 1.
                FileGet(1, HeaderOffset, 5)
                FileGet(1, MSGCount, HeaderOffset + 1)
                ' FileGet positions are 1-based. The offset table starts at HeaderOffset + 13 with one
                ' 4-byte entry per message, and the text follows it at TextStart. Example: HeaderOffset
                ' = 16 and MSGCount = 3 put the table at 29 to 40, so TextStart = 41.
                TextStart = HeaderOffset + 13 + MSGCount * 4
                ' One row is added per table entry. The last entry only marks the end of the text,
                ' so its row is hidden and it is filled after the loop.
                Data1.Rows.Add(MSGCount)
                Data1.Rows(MSGCount - 1).Visible = False
                ' Loops over MSGCount - 1 messages because each one needs the next entry to find
                ' its length.
                For A As Integer = 0 To MSGCount - 2
                    Data1(0, A).Value = A
                    FileGet(1, MSGIndex, 4 * A + HeaderOffset + 13)
                    FileGet(1, NextMSGIndex, 4 * (A + 1) + HeaderOffset + 13)
                    ' Each length is the gap to the next offset. Offsets count from TextStart.
                    MSGLen = NextMSGIndex - MSGIndex
                    ' Sizes the buffer to exactly MSGLen bytes. For example, offsets 0 and 6 read
                    ' six bytes starting at TextStart.
                    ReDim MSG(MSGLen - 1)
                    ' An array this size is read in full from the given position.
                    FileGet(1, MSG, TextStart + MSGIndex, False, False)
                    Data1(1, A).Value = MSGIndex
                    Data1(2, A).Value = System.Text.Encoding.GetEncoding(GameLan).GetString(MSG)
                    ' Two decoded names whose first or last character comes back as "?" are
                    ' swapped for their full forms.
                    If Data1(2, A).Value = "?原景宗" Then Data1(2, A).Value = "楮原景宗"
                    If Data1(2, A).Value = "宮本武?" Then Data1(2, A).Value = "宮本武藏"
                Next
                ' The final table entry becomes the end offset in the hidden row, and save writes
                ' it back as the last table entry.
                FileGet(1, MSGIndexEnd, 4 * (MSGCount - 1) + HeaderOffset + 13)
                Data1(1, MSGCount - 1).Value = MSGIndexEnd
            Finally
                FileClose(1)
            End Try
            儲存MSG變更.Enabled = True
            ToolStripStatusLabel1.Text = OpenFile1.FileName
        End If
    End Sub

    Private Sub 儲存MSG變更_Click(sender As Object, e As EventArgs) Handles 儲存MSG變更.Click
        Dim MSGS() As Byte, Offset As Integer
        Dim BakFile As String = OpenFile1.FileName & ".bak"
        ' The backup is taken before the truncating write below.
        FileCopy(OpenFile1.FileName, BakFile)
        GameLan = Config.讀取設定("Language")
        ' Keeps only the first TextStart - 1 bytes, the header and offset table, and drops all old
        ' text. TextStart and HeaderOffset come from the last load.
        Dim newFS As New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(OpenFile1.FileName), 0, TextStart - 1)
        My.Computer.FileSystem.WriteAllBytes(OpenFile1.FileName, newFS.ToArray, False)
        FileOpen(1, OpenFile1.FileName, OpenMode.Binary)
        Try
            Offset = Data1.Rows(0).Cells(1).Value
            ' Only the first offset gets an explicit position. Later FilePut calls continue
            ' straight after it, so every row, including the hidden end row, lands in table order.
            FilePut(1, Offset, HeaderOffset + 13)
            For A As Integer = 1 To Data1.RowCount - 1
                Offset = Data1(1, A).Value
                FilePut(1, Offset)
            Next
            MSGS = System.Text.Encoding.GetEncoding(GameLan).GetBytes(Data1.Rows(0).Cells(2).Value)
            ' The text is written in the same code page it was read in. The column 1 offsets must
            ' match these byte lengths, or the next load will split messages in the wrong places.
            FilePut(1, MSGS, TextStart, False)
            ' Stops at RowCount - 2 so the hidden end row adds no text.
            For A As Integer = 1 To Data1.RowCount - 2
                MSGS = System.Text.Encoding.GetEncoding(GameLan).GetBytes(Data1.Rows(A).Cells(2).Value)
                FilePut(1, MSGS)
            Next
            ' CShort makes this write two zero bytes after the last message.
            FilePut(1, CShort(0))
        Finally
            FileClose(1)
        End Try
    End Sub

    Private Sub 結束ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 結束ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub 中文版ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 中文版ToolStripMenuItem.Click
        中文版ToolStripMenuItem.Checked = True
        日文版ToolStripMenuItem.Checked = False
        Config.寫入設定("Language", "950")
    End Sub

    Private Sub 日文版ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 日文版ToolStripMenuItem.Click
        日文版ToolStripMenuItem.Checked = True
        中文版ToolStripMenuItem.Checked = False
        Config.寫入設定("Language", "932")
    End Sub

    Private Sub 自動字元轉換ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自動字元轉換ToolStripMenuItem.Click
        If 自動字元轉換ToolStripMenuItem.Checked = True Then
            Config.寫入設定("AutoConvert", "1")
        Else
            Config.寫入設定("AutoConvert", "0")
        End If
    End Sub

    Private Sub 搜尋字串ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 搜尋字串ToolStripMenuItem.Click
        Form3.Left = Me.Left + 5
        Form3.Top = Me.Top + 76
        Form3.Show()
    End Sub

    Private Sub 使用說明ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 使用說明ToolStripMenuItem.Click
        Dim CommandLine As String = "Notepad " & My.Application.Info.DirectoryPath & "\ReadMe.txt"
        Shell(CommandLine, AppWinStyle.NormalFocus)
    End Sub

    Private Sub 關於本程式ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 關於本程式ToolStripMenuItem.Click
        MsgBox("Build 8.1.4.1 By Kestrel　", MsgBoxStyle.Information)
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any Language value other than 950 checks the Japanese item.
        If Config.讀取設定("Language") = 950 Then
            中文版ToolStripMenuItem.Checked = True
        Else
            日文版ToolStripMenuItem.Checked = True
        End If
        If Config.讀取設定("AutoConvert") = 1 Then
            自動字元轉換ToolStripMenuItem.Checked = True
        Else
            自動字元轉換ToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.Width > 608 Or Me.Height > 576 Then
            Data1.Width = Me.Width - 8
            Data1.Columns(2).Width = 500 + Data1.Width - Data1.Columns(0).Width - Data1.Columns(1).Width
            Data1.Height = Me.Height - 80
        End If
    End Sub

    Private Sub Data1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Data1.CellDoubleClick
        ' Ignores double-clicks on the last row.
        If Data1.CurrentCellAddress.Y < Data1.RowCount - 1 Then
            Form2.ShowDialog()
        End If
    End Sub
End Class
