''' <summary>
''' State shared by Form1, Form5 and Form6, and the functions that make the start-count text and the
''' registration ID.
''' </summary>
Module Module1

    '起動回数とファイルの場所（Form5）
    Public kidou As Integer
    Public strIniPath As String
    Public strResPath As String
    Public strAppData As String
    Public strTemp As String
    Public strPrgFiles As String
    Public strUserProfile As String
    Public funcResult As String

    'InDesignのオブジェクト（Form1、遅延バインディング）
    Public myDocument As Object
    Public myTextFrames As Object
    Public myTextFrame As Object
    Public myTable As Object
    Public myCell As Object
    Public myItem As Object
    Public myParentItem As Object
    Public myAllPageItems As Object
    Public myDocPreferences As Object
    Public mySelection As Object
    Public myLayoutWindowSelect As Object
    Public tempSelection As Object
    Public parentItem As Object
    Public CheckPage As Object

    'あふれの記録（Form1）
    Public myArray() As String
    Public myArrayDisp() As String
    Public myArrayTable() As Object
    Public tempStr As String
    Public tempStrId As String
    Public tempStrParentId As String
    Public tempType As String
    Public checkDocName As String
    Public sv As String
    Public result As String

    'ループの添字と数（Form1の配列収めがi、xを読む）
    Public i As Integer
    Public x As Integer
    Public j As Integer
    Public itemC As Integer
    Public idNo As Integer
    Public parentIdNo As Integer
    Public overflowC As Integer
    Public ac As Integer
    Public cellCount As Integer
    Public textFrameCount As Integer
    Public allCount As Integer
    Public rowCount As Integer
    Public checkCount As Integer
    Public pageOffset As Integer

    'フラグ
    Public stopFlag As Integer
    Public exitFlag As Integer
    Public errFlag As Integer
    Public escapeFlag As Integer
    Public exeFlag As Integer
    Public flag1 As Integer
    Public sFlag As Integer
    Public selectFlag As Integer
    Public selectErrFlag As Integer
    Public masterFlag As Integer
    Public pageFlag As Integer
    Public tempFlag As Integer
    Public menuSelect As Integer
    Public mFlag As Integer

    'ヘルプ（Form6）
    Public tempNodeName As String

    '登録用ID（Form1）
    Public ipentry As System.Net.IPHostEntry
    Public ipAddress As System.Net.IPAddress
    Public macAdd As String
    Public kL As Integer
    Public aV As Integer
    Public tp As String

    ''' <summary>
    ''' The text of the start-count files that makes Form5 read start kidou + 1 next time: 15 figures, then
    ''' characters 16 to 23 hold a "999" or "88" lead and the start code, filled with commas, then 8 figures.
    ''' </summary>
    Public Function openNumString(ByVal kidou As Integer) As String
        Dim codes() As String = {"", "134", "165", "376", "1157", "3258", "7909", "16940", "32901", "59182", "100133", "100133", "", "", "537957"}
        Dim random As New Random()
        Dim text As New System.Text.StringBuilder()
        For n = 1 To 15
            text.Append(random.Next(10))
        Next
        text.Append(If(codes(kidou).Length <= 5, "999", "88") & codes(kidou))
        text.Append(","c, 23 - text.Length)
        For n = 1 To 8
            text.Append(random.Next(10))
        Next
        Return text.ToString()
    End Function

    ''' <summary>
    ''' The registration ID made from the MAC address: tp, then each hex figure shifted by aV and by its
    ''' place, as one of 36 letters and figures, in groups of kL.
    ''' </summary>
    Public Function usermakeString(ByVal macAdd As String, ByVal kL As Integer, ByVal aV As Integer, ByVal tp As String) As String
        Const letters As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim figures As String = Replace(macAdd & "", ":", "")
        Dim id As String = tp
        For n = 0 To figures.Length - 1
            If n Mod kL = 0 Then id &= "-"
            id &= letters.Chars((Convert.ToInt32(figures.Chars(n).ToString(), 16) + aV + n) Mod 36)
        Next
        Return id
    End Function

    ''' <summary>
    ''' Sets funcResult to this machine's registration ID, made as the 登録用ID発行 menu makes it.
    ''' </summary>
    Public Sub ユーザーID_Get()
        Dim searcher As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
        For Each adapter As System.Management.ManagementObject In searcher.Get()
            If adapter("DNSHostName") = System.Net.Dns.GetHostName() Then
                macAdd = adapter("MacAddress")
            End If
        Next
        funcResult = usermakeString(macAdd, 4, 10, "ID")
    End Sub

End Module
