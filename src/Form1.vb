''' <summary>
''' Shows a list of face-image records from files under a configured game folder, and asks G to load
''' the large, medium and small image for whichever record is picked. One list covers the normal
''' file and the other the edit file, and the radio buttons decide which of the two is visible. The
''' folder and the PK flag are stored through G's settings calls, and every change to them rebuilds
''' both lists. Each load is followed by 顯示位置, which reads back from G where each size was read.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' All handlers share this one instance, so 顯示位置 reads GRPF and GRPP from the same object the
    ''' last Get_ calls filled.
    ''' </summary>
    Dim G As New GRP '頭像讀取

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any stored value other than "0" checks the box, so only an explicit "0" leaves it clear.
        CheckBox1.Checked = G.讀取設定("PK") <> "0"
        讀取清單()
    End Sub

    ''' <summary>
    ''' Fills both lists with one record number per record of the large file; a missing file gives
    ''' an empty list.
    ''' </summary>
    Sub 讀取清單()
        填入清單(ListBox1, G.讀取設定("Path") & "\Grp\KAO_L.N12")
        填入清單(ListBox2, G.讀取設定("Path") & "\Grp\EDIT_KAO_L.n12")
    End Sub

    ''' <summary>
    ''' The entry count comes from integer division of the file length by 262166, so a trailing
    ''' partial record is dropped.
    ''' </summary>
    Sub 填入清單(ByVal 清單 As ListBox, ByVal 頭像檔 As String)
        清單.Items.Clear()
        If IO.File.Exists(頭像檔) Then
            ' For example, a 818424-byte file gives 818424 \ 262166 = 3, so the entries are "0",
            ' "1" and "2".
            For Q As Integer = 0 To FileLen(頭像檔) \ 262166 - 1
                清單.Items.Add(CStr(Q))
            Next
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' An index of -1 means there is no selection, for example after the list is cleared, so
        ' nothing is loaded.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' The list index is passed straight through as the record number, and all three sizes are
        ' loaded before the position text is built.
        G.Get_NormalBMPL(ListBox1.SelectedIndex)
        G.Get_NormalBMPM(ListBox1.SelectedIndex)
        G.Get_NormalBMPS(ListBox1.SelectedIndex)
        顯示位置()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        G.Get_ExBMPL(ListBox2.SelectedIndex)
        G.Get_ExBMPM(ListBox2.SelectedIndex)
        G.Get_ExBMPS(ListBox2.SelectedIndex)
        顯示位置()
    End Sub

    Sub 顯示位置()
        ' Each line joins one size's GRPF and GRPP values from the most recent load.
        TextBox1.Text = "L: " & G.GRPF("L") & " @ " & G.GRPP("L") & vbCrLf & _
                        "M: " & G.GRPF("M") & " @ " & G.GRPP("M") & vbCrLf & _
                        "S: " & G.GRPF("S") & " @ " & G.GRPP("S")
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        ' The handler is bound to both buttons, so either change leaves exactly the checked
        ' button's list visible.
        ListBox1.Visible = RadioButton1.Checked
        ListBox2.Visible = RadioButton2.Checked
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Form2 opens flush against this window's right edge.
        Form2.Location = New Point(Me.Right, Me.Top)
        Form2.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FolderBrowserDialog1.SelectedPath = G.讀取設定("Path")
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' The path is saved and the lists rebuilt only on OK, so a cancel leaves everything
            ' unchanged.
            G.寫入設定("Path", FolderBrowserDialog1.SelectedPath)
            讀取清單()
        End If
    End Sub

    ''' <summary>
    ''' Click comes after the box has toggled, so only the user's change is written.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        ' The value is stored as "1" or "0", which Form1_Load compares against on the next start.
        G.寫入設定("PK", IIf(CheckBox1.Checked, "1", "0"))
        讀取清單()
    End Sub
End Class
