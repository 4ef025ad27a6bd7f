''' <summary>
''' Edits the text in column 2 of the grid row currently selected in Form1 and keeps later rows
''' consistent with the change. On each edit, it shows the text after a round trip through the
''' game's configured encoding, optionally converted to Traditional Chinese first, along with its
''' byte length. Saving writes that preview back and shifts column 1 of every following row by the
''' change in byte length.
''' </summary>
Public Class Form2
    Private Config As New MSGView
    Private GameLan As Integer

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        TextBox1.Text = Form1.Data1.Item(2, Form1.Data1.CurrentCellAddress.Y).Value
        TextBox1.Select(0, 0)
        ' GameLan is already set here, because assigning TextBox1.Text above raises TextChanged,
        ' which reads the language setting.
        Label2.Text = System.Text.Encoding.GetEncoding(GameLan).GetBytes(TextBox1.Text).Length
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        GameLan = Config.讀取設定("Language")

        If Config.讀取設定("AutoConvert") = 1 Then
            Dim Converted As String = Config.SC2TC(TextBox1.Text)
            Label4.Text = System.Text.Encoding.GetEncoding(GameLan).GetBytes(Converted).Length
            ' Encoding and then decoding shows what the game will actually store: characters the
            ' encoding cannot represent come back replaced.
            TextBox2.Text = System.Text.Encoding.GetEncoding(GameLan).GetString(System.Text.Encoding.GetEncoding(GameLan).GetBytes(Converted))
        Else
            Label4.Text = System.Text.Encoding.GetEncoding(GameLan).GetBytes(TextBox1.Text).Length
            TextBox2.Text = System.Text.Encoding.GetEncoding(GameLan).GetString(System.Text.Encoding.GetEncoding(GameLan).GetBytes(TextBox1.Text))
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GameLan = Config.讀取設定("Language")
        Form1.Data1.Item(2, Form1.Data1.CurrentCellAddress.Y).Value = TextBox2.Text
        ' E.g. 10 bytes before, 14 now: Growth = 4 is added to column 1 of every later row.
        Dim Growth As Integer = Label4.Text - Label2.Text
        For Y As Integer = Form1.Data1.CurrentCellAddress.Y + 1 To Form1.Data1.RowCount - 1
            Form1.Data1.Item(1, Y).Value += Growth
        Next
        Close()
    End Sub
End Class
