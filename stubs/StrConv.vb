' Stand-in for Microsoft.VisualBasic's StrConv under Mono, where VbStrConv.TraditionalChinese
' throws PlatformNotSupportedException. It does the one conversion MSGView.SC2TC asks for,
' Simplified to Traditional Chinese, through Debian's OpenCC (libopencc1.1, config s2t.json).
' Being in the NB12MSG namespace, it is found before the imported Microsoft.VisualBasic one.
Imports System.Runtime.InteropServices

Module OpenCCStrConv
    <DllImport("libopencc.so.1.1")> Private Function opencc_open(ByVal configFileName As String) As IntPtr
    End Function
    <DllImport("libopencc.so.1.1")> Private Function opencc_convert_utf8(ByVal opencc As IntPtr, ByVal input As Byte(), ByVal length As UIntPtr) As IntPtr
    End Function
    <DllImport("libopencc.so.1.1")> Private Sub opencc_convert_utf8_free(ByVal str As IntPtr)
    End Sub
    <DllImport("libopencc.so.1.1")> Private Function opencc_close(ByVal opencc As IntPtr) As Integer
    End Function

    Public Function StrConv(ByVal str As String, ByVal Conversion As VbStrConv, ByVal LocaleID As Integer) As String
        Dim Input() As Byte = Text.Encoding.UTF8.GetBytes(str)
        Dim Converter As IntPtr = opencc_open("s2t.json")
        If Converter = New IntPtr(-1) Then Throw New InvalidOperationException("OpenCC cannot open s2t.json")
        Dim Converted As IntPtr = opencc_convert_utf8(Converter, Input, New UIntPtr(CUInt(Input.Length)))
        Dim Length As Integer = 0
        Do Until Marshal.ReadByte(Converted, Length) = 0
            Length += 1
        Loop
        Dim Output(Length - 1) As Byte
        Marshal.Copy(Converted, Output, 0, Length)
        opencc_convert_utf8_free(Converted)
        opencc_close(Converter)
        Return Text.Encoding.UTF8.GetString(Output)
    End Function
End Module
