Public Class Form3
    Private S As Integer = -1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim R As New ArrayList()

        For JJ As Integer = 0 To (Form1.Data1.RowCount) - 2
            ' An empty search string matches every row.
            If InStr(Form1.Data1.Item(2, JJ).Value, TextBox1.Text) Then
                R.Add(JJ)
            End If
        Next

        If R.Count = 0 Then
            MsgBox("搜尋的字串找不到　 ", MsgBoxStyle.Information)
        Else
            ' S starts at -1 for each search text and advances before use, so the first click selects
            ' the first match and repeated clicks cycle through matches, wrapping to 0.
            S += 1

            If S > R.Count - 1 Then
                S = 0
            End If

            Form1.Data1.Rows(R(S)).Selected = True
            Form1.Data1.FirstDisplayedScrollingRowIndex = R(S)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        S = -1
    End Sub
End Class
