''' <summary>
''' Each test lays out a small game folder (three records a file, each image block one colour),
''' points Config.ini at it through GRP and opens the main window as the program does.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Every test reuses this fixed folder, and 開啟 deletes it first, so only the files each test
    ''' writes are present.
    ''' </summary>
    Shared ReadOnly 遊戲 As String = Path.Combine(Path.GetTempPath(), "NB12GRP.Tests")
    ''' <summary>
    ''' This instance only writes settings before the window under test reads them.
    ''' </summary>
    Dim G As New Global.NB12GRP.GRP
    Dim 視窗 As Global.NB12GRP.Form1

    ''' <summary>
    ''' Red is 40, 120 or 200 for records 0 to 2, and green is 200 for edit files or 90 for normal
    ''' ones, so every record in every file has its own colour.
    ''' </summary>
    Shared Function 顏色(ByVal 記錄 As Integer, ByVal 編輯 As Boolean) As Color
        Return Color.FromArgb(40 + 80 * 記錄, If(編輯, 200, 90), 150)
    End Function

    Shared Sub 寫入頭像檔(ByVal 檔名 As String, ByVal 起點 As Integer, ByVal 間距 As Integer, ByVal 大小 As Integer, ByVal 編輯 As Boolean)
        ' The last index is 起點-2+3*間距; for 起點 31927 and 間距 262166 that gives 818424 bytes, which
        ' holds three whole 262166-byte records.
        Dim 資料(起點 - 2 + 3 * 間距) As Byte
        For 記錄 = 0 To 2
            Dim 色 = 顏色(記錄, 編輯)
            ' Record r fills 大小 bytes in BGRA order from index 起點-1+r*間距; 262144 is 256×256×4,
            ' 65536 is 128×128×4 and 32768 is 64×128×4.
            For i = 起點 - 1 + 記錄 * 間距 To 起點 - 2 + 記錄 * 間距 + 大小 Step 4
                資料(i) = 色.B : 資料(i + 1) = 色.G : 資料(i + 2) = 色.R : 資料(i + 3) = 255
            Next
        Next
        File.WriteAllBytes(Path.Combine(遊戲, "Grp", 檔名), 資料)
    End Sub

    Function 開啟(ByVal PK As String, Optional ByVal 缺少 As String = Nothing) As Global.NB12GRP.Form1
        If Directory.Exists(遊戲) Then Directory.Delete(遊戲, True)
        Directory.CreateDirectory(Path.Combine(遊戲, "Grp"))
        ' The normal files start at 31927 when PK is "0" and at 38647 otherwise, while the edit
        ' files always start at 28035.
        Dim 起點 = If(PK = "0", 31927, 38647)
        寫入頭像檔("KAO_L.N12", 起點, 262166, 262144, False)
        寫入頭像檔("KAO_M.N12", 起點, 65558, 65536, False)
        寫入頭像檔("KAO_S.N12", 起點, 32790, 32768, False)
        寫入頭像檔("EDIT_KAO_L.n12", 28035, 262166, 262144, True)
        寫入頭像檔("EDIT_KAO_M.n12", 28035, 65558, 65536, True)
        寫入頭像檔("EDIT_KAO_S.n12", 28035, 32790, 32768, True)
        ' Deleting one file afterwards lets a test check the empty-list case.
        If 缺少 IsNot Nothing Then File.Delete(Path.Combine(遊戲, "Grp", 缺少))
        ' Both settings are written before the form is shown, so Form1_Load and the list fill read
        ' them.
        G.寫入設定("Path", 遊戲)
        G.寫入設定("PK", PK)
        視窗 = Global.NB12GRP.My.MyProject.Forms.Form1
        視窗.Show()
        Return 視窗
    End Function

    ''' <summary>
    ''' Checking the size plus the first and last pixel confirms the whole block came from one
    ''' record.
    ''' </summary>
    Shared Sub 應顯示(ByVal 圖 As Windows.Forms.PictureBox, ByVal 寬 As Integer, ByVal 高 As Integer, ByVal 色 As Color)
        Dim 點陣圖 As Bitmap = 圖.Image
        Assert.Equal(New Size(寬, 高), 點陣圖.Size)
        Assert.Equal(色.ToArgb, 點陣圖.GetPixel(0, 0).ToArgb)
        Assert.Equal(色.ToArgb, 點陣圖.GetPixel(寬 - 1, 高 - 1).ToArgb)
    End Sub

    ''' <summary>
    ''' The expected positions are 31927+2×262166=556259 and 38647+2×262166=562979.
    ''' </summary>
    <Theory>
    <InlineData("0", "556259")>
    <InlineData("1", "562979")>
    Sub 一般頭像顯示所選記錄(ByVal PK As String, ByVal 位置 As String)
        Dim f = 開啟(PK)
        ' Setting the index raises the selection handler, which loads the images before the
        ' asserts run.
        f.ListBox1.SelectedIndex = 2
        應顯示(f.PictureBox1, 256, 256, 顏色(2, False))
        應顯示(f.PictureBox2, 128, 128, 顏色(2, False))
        應顯示(f.PictureBox3, 64, 128, 顏色(2, False))
        Assert.Contains(遊戲 & "\Grp\KAO_L.N12 @ " & 位置, f.TextBox1.Text)
    End Sub

    <Fact>
    Sub 編輯頭像顯示所選記錄()
        Dim f = 開啟("0")
        f.RadioButton2.Checked = True
        Assert.True(f.ListBox2.Visible)
        Assert.False(f.ListBox1.Visible)
        f.ListBox2.SelectedIndex = 1
        應顯示(f.PictureBox1, 256, 256, 顏色(1, True))
        應顯示(f.PictureBox2, 128, 128, 顏色(1, True))
        應顯示(f.PictureBox3, 64, 128, 顏色(1, True))
        ' This is record 1 of the edit file: 28035+262166=290201.
        Assert.Contains(遊戲 & "\Grp\EDIT_KAO_L.n12 @ 290201", f.TextBox1.Text)
    End Sub

    <Fact>
    Sub 清單依檔案大小且缺檔為空()
        ' Only EDIT_KAO_L.n12 is deleted, so ListBox2 is empty while ListBox1 still has three
        ' entries.
        Dim f = 開啟("1", "EDIT_KAO_L.n12")
        Assert.Equal({"0", "1", "2"}, f.ListBox1.Items.Cast(Of String))
        Assert.Empty(f.ListBox2.Items)
    End Sub

    <Fact>
    Sub 搜尋可見清單並循環()
        Dim f = 開啟("0")
        f.Button1.PerformClick()
        Dim 搜尋 = Global.NB12GRP.My.MyProject.Forms.Form2
        Dim 選取 As New List(Of Integer)
        For i = 1 To 3
            搜尋.Button1.PerformClick()
            選取.Add(f.ListBox1.SelectedIndex)
        Next
        ' With empty text, each search click is expected to move the selection on by one.
        Assert.Equal({0, 1, 2}, 選取)
        搜尋.TextBox1.Text = "1"
        搜尋.Button1.PerformClick()
        搜尋.TextBox1.Text = ""
        搜尋.Button1.PerformClick()
        ' After a search for "1" and one empty-text click, the selection is expected back at 0.
        Assert.Equal(0, f.ListBox1.SelectedIndex)
        f.RadioButton2.Checked = True
        搜尋.TextBox1.Text = "1"
        搜尋.Button1.PerformClick()
        ' Once ListBox2 is visible, the search acts on it alone and leaves ListBox1 as it was.
        Assert.Equal(1, f.ListBox2.SelectedIndex)
        Assert.Equal(0, f.ListBox1.SelectedIndex)
        搜尋.Dispose()
    End Sub

    <Fact>
    Sub 設定寫入後可讀回()
        G.寫入設定("Path", "C:\遊戲\NB12")
        Assert.Equal("C:\遊戲\NB12", G.讀取設定("Path"))
        ' A key that was never written is expected to read back empty.
        Assert.Equal("", G.讀取設定("未寫入"))
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        ' This closes the window opened by 開啟 after each test.
        If 視窗 IsNot Nothing Then 視窗.Dispose()
    End Sub
End Class
