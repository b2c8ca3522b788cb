' Reads and writes keys in the "GameInfo" section of Config.ini beside the executable, and loads
' portrait images in three sizes (L, M, S) into Form1's picture boxes. Each loader builds a path
' from the configured "Path" key, reads a fixed-size block of raw bytes at an offset computed from
' the portrait index CG, puts a header resource in front of it and decodes the result as an image.
' The file path and offset each loader uses are kept in fields, so GRPF and GRPP report whatever
' the last loader for that size used and return Nothing before any loader has run.
Imports System.IO
Imports System.Text
Public Class GRP
#Region "API"
    ''' <summary>
    ''' The "A" aliases are the ANSI entry points, so every string crosses into kernel32 as ANSI
    ''' text.
    ''' </summary>
    Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As UInteger, ByVal lpFileName As String) As UInteger
    Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As StringBuilder, ByVal lpFileName As String) As UInteger
#End Region

#Region "設定檔位置"
    Dim 設定檔路徑 As String = My.Application.Info.DirectoryPath & "\Config.ini" '設定檔位置 
#End Region

#Region "讀取"
    ''' <summary>
    ''' A missing file or key gives the empty default; with a 512-character buffer, longer values
    ''' come back truncated.
    ''' </summary>
    Function 讀取設定(ByVal 項目 As String) As String
        Dim 區段 As String = "GameInfo" 'Ini中的區段
        Dim 值 As New StringBuilder(512)
        Dim n As UInteger = 512 ' 允許字串最大的長度
        GetPrivateProfileString(區段, 項目, "", 值, n, 設定檔路徑)
        Return 值.ToString
    End Function
#End Region

#Region "寫入"
    Sub 寫入設定(ByVal 項目 As String, ByVal 寫入值 As String)
        Dim 區段 As String = "GameInfo" 'Ini中的區段
        Dim 值 As New StringBuilder(512)
        值.Append(寫入值)
        ' The returned success flag is ignored, so a failed write goes unnoticed.
        WritePrivateProfileString(區段, 項目, 值, 設定檔路徑)
    End Sub
#End Region

#Region "GRP"

#Region "讀取GRP"

    ''' <summary>
    ''' Offsets are kept as strings: the Integer result is turned into text here and back into a
    ''' number when FileGet uses it.
    ''' </summary>
    Dim GPL As String '頭像位置 L
    Dim GPM As String '頭像位置 M
    Dim GPS As String '頭像位置 S
    Dim GNowL As String '頭像檔
    Dim GNowM As String '頭像檔
    Dim GNowS As String '頭像檔
    Public Sub Get_NormalBMPL(ByVal CG As Integer)
        GNowL = 讀取設定("Path") & "\Grp\KAO_L.N12"
        If IO.File.Exists(GNowL) Then
            Dim My_Kao_L() As Byte = New Byte(262143) {}
            ' Only the exact text "0" selects base 31927; any other value, including a missing
            ' key, selects 38647.
            If 讀取設定("PK") = "0" Then
                ' Records are 262166 bytes apart, 22 more than the 262144-byte block read, e.g.
                ' CG=2 with PK "0" gives 31927 + 524332 = 556259; the math is Integer, so CG above
                ' 8191 overflows.
                GPL = 31927 + 262166 * CG
            Else
                GPL = 38647 + 262166 * CG
            End If
            ' In Binary mode FileGet treats the third argument as a 1-based byte position and
            ' fills the whole array from there.
            FileOpen(1, GNowL, OpenMode.Binary)
            FileGet(1, My_Kao_L, GPL)
            ' The header resource is written first and the raw block second, so the decoded image
            ' is the header followed directly by the pixel bytes.
            Dim StreamA As New MemoryStream(My.Resources.NB12BMPL) 'L標頭
            Dim StreamB As New MemoryStream(My_Kao_L)
            Dim StreamC As New MemoryStream()
            StreamA.WriteTo(StreamC)
            StreamB.WriteTo(StreamC)
            Form1.PictureBox1.Image = Image.FromStream(StreamC)
            ' FileClose with no arguments closes every file opened through FileOpen, which frees
            ' file number 1 for the next loader.
            FileClose()
        Else
            MsgBox("頭像檔讀取失敗", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' The edited-portrait file uses one base, 28035, whatever the PK setting is.
    ''' </summary>
    Public Sub Get_ExBMPL(ByVal CG As Integer)
        GNowL = 讀取設定("Path") & "\Grp\EDIT_KAO_L.n12"
        If IO.File.Exists(GNowL) Then
            Dim My_Kao_L() As Byte = New Byte(262143) {}
            GPL = 28035 + 262166 * CG
            FileOpen(1, GNowL, OpenMode.Binary)
            FileGet(1, My_Kao_L, GPL)
            Dim StreamA As New MemoryStream(My.Resources.NB12BMPL) 'L標頭
            Dim StreamB As New MemoryStream(My_Kao_L)
            Dim StreamC As New MemoryStream()
            StreamA.WriteTo(StreamC)
            StreamB.WriteTo(StreamC)
            Form1.PictureBox1.Image = Image.FromStream(StreamC)
            FileClose()
        Else
            MsgBox("頭像檔讀取失敗", MsgBoxStyle.Exclamation)
        End If
    End Sub
    Public Sub Get_NormalBMPM(ByVal CG As Integer)
        GNowM = 讀取設定("Path") & "\Grp\KAO_M.N12"
        If IO.File.Exists(GNowM) Then
            ' The M size uses a 65536-byte block and a 65558-byte stride, so records again sit 22
            ' bytes further apart than the block read.
            Dim My_Kao_M() As Byte = New Byte(65535) {}
            If 讀取設定("PK") = "0" Then
                GPM = 31927 + 65558 * CG
            Else
                GPM = 38647 + 65558 * CG
            End If
            FileOpen(1, GNowM, OpenMode.Binary)
            FileGet(1, My_Kao_M, GPM)
            Dim StreamA As New MemoryStream(My.Resources.NB12BMPM) 'M標頭
            Dim StreamB As New MemoryStream(My_Kao_M)
            Dim StreamC As New MemoryStream()
            StreamA.WriteTo(StreamC)
            StreamB.WriteTo(StreamC)
            Form1.PictureBox2.Image = Image.FromStream(StreamC)
            FileClose()
        Else
            MsgBox("頭像檔讀取失敗", MsgBoxStyle.Exclamation)
        End If
    End Sub
    Public Sub Get_ExBMPM(ByVal CG As Integer)
        GNowM = 讀取設定("Path") & "\Grp\EDIT_KAO_M.n12"
        If IO.File.Exists(GNowM) Then
            Dim My_Kao_M() As Byte = New Byte(65535) {}
            GPM = 28035 + 65558 * CG
            FileOpen(1, GNowM, OpenMode.Binary)
            FileGet(1, My_Kao_M, GPM)
            Dim StreamA As New MemoryStream(My.Resources.NB12BMPM) 'M標頭
            Dim StreamB As New MemoryStream(My_Kao_M)
            Dim StreamC As New MemoryStream()
            StreamA.WriteTo(StreamC)
            StreamB.WriteTo(StreamC)
            Form1.PictureBox2.Image = Image.FromStream(StreamC)
            FileClose()
        Else
            MsgBox("頭像檔讀取失敗", MsgBoxStyle.Exclamation)
        End If
    End Sub
    Public Sub Get_NormalBMPS(ByVal CG As Integer)
        GNowS = 讀取設定("Path") & "\Grp\KAO_S.N12"
        If IO.File.Exists(GNowS) Then
            ' The S size uses a 32768-byte block and a 32790-byte stride.
            Dim My_Kao_S() As Byte = New Byte(32767) {}
            If 讀取設定("PK") = "0" Then
                GPS = 31927 + 32790 * CG
            Else
                GPS = 38647 + 32790 * CG
            End If
            FileOpen(1, GNowS, OpenMode.Binary)
            FileGet(1, My_Kao_S, GPS)
            Dim StreamA As New MemoryStream(My.Resources.NB12BMPS) 'S標頭
            Dim StreamB As New MemoryStream(My_Kao_S)
            Dim StreamC As New MemoryStream()
            StreamA.WriteTo(StreamC)
            StreamB.WriteTo(StreamC)
            Form1.PictureBox3.Image = Image.FromStream(StreamC)
            FileClose()
        Else
            MsgBox("頭像檔讀取失敗", MsgBoxStyle.Exclamation)
        End If
    End Sub
    Public Sub Get_ExBMPS(ByVal CG As Integer)
        GNowS = 讀取設定("Path") & "\Grp\EDIT_KAO_S.n12"
        If IO.File.Exists(GNowS) Then
            Dim My_Kao_S() As Byte = New Byte(32767) {}
            GPS = 28035 + 32790 * CG
            FileOpen(1, GNowS, OpenMode.Binary)
            FileGet(1, My_Kao_S, GPS)
            Dim StreamA As New MemoryStream(My.Resources.NB12BMPS) 'S標頭
            Dim StreamB As New MemoryStream(My_Kao_S)
            Dim StreamC As New MemoryStream()
            StreamA.WriteTo(StreamC)
            StreamB.WriteTo(StreamC)
            Form1.PictureBox3.Image = Image.FromStream(StreamC)
            FileClose()
        Else
            MsgBox("頭像檔讀取失敗", MsgBoxStyle.Exclamation)
        End If
    End Sub
#End Region

#Region "回傳GRP"

    Dim GNow As String '頭像檔
    Dim GP As String '頭像位置
    ''' <summary>
    ''' Returns the path of the file last loaded for the given size; any code other than "L", "M" or
    ''' "S" returns whatever GNow held before.
    ''' </summary>
    Function GRPF(ByVal LMS As String) As String
        Select Case LMS
            Case "L"
                GNow = GNowL
            Case "M"
                GNow = GNowM
            Case "S"
                GNow = GNowS
        End Select
        Return GNow
    End Function

    ''' <summary>
    ''' Returns the offset last used for that size as text; an unknown code returns the previous
    ''' value of GP.
    ''' </summary>
    Function GRPP(ByVal LMS As String) As String
        Select Case LMS
            Case "L"
                GP = GPL
            Case "M"
                GP = GPM
            Case "S"
                GP = GPS
        End Select
        Return GP
    End Function
#End Region

#End Region

End Class
