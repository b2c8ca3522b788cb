Public Class Form2
    ''' <summary>
    ''' Match cursor shared by both lists and kept between clicks; it starts before the first match,
    ''' advances before use, wraps to 0 past the last match and starts again when the text changes.
    ''' </summary>
    Dim S As Integer = -1

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        S = -1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Form1.ListBox1.Visible = True Then
            Dim Q As Integer
            Dim ArrayS As New ArrayList

            For Q = 0 To Form1.ListBox1.Items.Count - 1
                ' InStr gives 0 when the text is absent; an empty search box matches every item.
                If InStr(Form1.ListBox1.Items(Q), TextBox1.Text) <> 0 Then
                    ArrayS.Add(Q)
                End If
            Next

            If ArrayS.Count = 0 Then
                MsgBox("搜尋的字串找不到　 ", MsgBoxStyle.Information)
            Else
                S = S + 1
                If S > ArrayS.Count - 1 Then S = 0
                ' TopIndex is set first to scroll the match to the top.
                Form1.ListBox1.TopIndex = ArrayS(S)
                Form1.ListBox1.SelectedIndex = ArrayS(S)
            End If

        ElseIf Form1.ListBox2.Visible = True Then
            Dim Q As Integer
            Dim ArrayS As New ArrayList

            For Q = 0 To Form1.ListBox2.Items.Count - 1
                If InStr(Form1.ListBox2.Items(Q), TextBox1.Text) <> 0 Then
                    ArrayS.Add(Q)
                End If
            Next

            If ArrayS.Count = 0 Then
                MsgBox("搜尋的字串找不到　 ", MsgBoxStyle.Information)
            Else
                S = S + 1
                If S > ArrayS.Count - 1 Then S = 0
                Form1.ListBox2.TopIndex = ArrayS(S)
                Form1.ListBox2.SelectedIndex = ArrayS(S)
            End If
        End If

    End Sub
End Class
