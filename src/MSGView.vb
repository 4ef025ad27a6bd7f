Imports System.Text

''' <summary>
''' Reads and writes keys in the GameInfo section of Config.ini beside the executable, and converts
''' Simplified to Traditional Chinese.
''' </summary>
Public Class MSGView
    '=======================宣告讀取或寫入設定檔API
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As UInt32, ByVal lpFileName As String) As UInt32
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As StringBuilder, ByVal lpFileName As String) As UInt32

    Private 設定檔路徑 As String = My.Application.Info.DirectoryPath & "\Config.ini"
    Public Function 讀取設定(ByVal 項目 As String) As String
        '=======================讀取組態設定檔
        'ByVal lpApplicationName As String　　　設定檔項目名稱。
        'ByVal lpKeyName As String　　　　　　 設定檔項目值的名稱。
        'ByVal lpDefault As String　　　　　　 若讀取的項目不存在則顯示它的預設值。
        'ByVal lpReturnedString As StringBuilder 讀取的結果。
        'ByVal nSize As UInt32　　　　　　　　 最多讀取的字元數。
        'ByVal lpFileName As String　　　　　　 組態設定檔的路徑。

        Dim ApplicationName As String = "GameInfo"
        Dim ReturnedString As New StringBuilder(512)

        Dim nSize As UInt32 = 512
        ' A missing key or file yields "", and values are cut to 511 characters, the buffer
        ' keeping room for the terminator.
        GetPrivateProfileString(ApplicationName, 項目, "", ReturnedString, nSize, 設定檔路徑)

        Return ReturnedString.ToString
    End Function

    Public Sub 寫入設定(ByVal 項目 As String, ByVal 寫入值 As String)
        '=======================寫入組態設定檔
        'ByVal lpApplicationName As String　　　設定檔項目的段落名稱。
        'ByVal lpKeyName As String　　　　　　 設定檔項目值的名稱。
        'ByVal lpString As StringBuilder　　　　 希望被寫入的組態設定檔內容。

        Dim ApplicationName As String = "GameInfo"
        Dim WrittenString As New StringBuilder(寫入值)

        WritePrivateProfileString(ApplicationName, 項目, WrittenString, 設定檔路徑)
    End Sub

    Public Function SC2TC(ByVal InputSC As String) As String
        ' 2052 is the Chinese (PRC) locale ID, the source locale for this conversion.
        Return StrConv(InputSC, VbStrConv.TraditionalChinese, 2052)
    End Function
End Class
