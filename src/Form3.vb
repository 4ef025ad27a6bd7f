Public Class Form3
    Private CurrentMatch As Integer = -1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Matches As New ArrayList()

        For Row As Integer = 0 To Form1.Data1.RowCount - 2
            ' An empty search string matches every row.
            If InStr(Form1.Data1.Item(2, Row).Value, TextBox1.Text) Then
                Matches.Add(Row)
            End If
        Next

        If Matches.Count = 0 Then
            MsgBox("搜尋的字串找不到　 ", MsgBoxStyle.Information)
        Else
            ' CurrentMatch starts at -1 for each search text and advances before use, so the first click
            ' selects the first match and repeated clicks cycle through matches, wrapping to 0.
            CurrentMatch += 1

            If CurrentMatch > Matches.Count - 1 Then
                CurrentMatch = 0
            End If

            Form1.Data1.Rows(Matches(CurrentMatch)).Selected = True
            Form1.Data1.FirstDisplayedScrollingRowIndex = Matches(CurrentMatch)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        CurrentMatch = -1
    End Sub
End Class
