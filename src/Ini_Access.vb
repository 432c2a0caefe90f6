''' <summary>
''' Reads and writes string values in one INI file through the Windows profile-string API, using the
''' file path given to the constructor for every call.
''' </summary>
Public Class Ini_Access
    Private m_FileName As String

    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Function GetIniData(ByVal ApName As String, ByVal KeyName As String) As String
        ' The API copies the value into this 255-character buffer and ends it with a null
        ' character, so the text is cut at the first null before returning.
        Dim RetVal As String = Space(255)
        Dim [nothing] As String

        ' An empty default means a missing key or section comes back as an empty string.
        [nothing] =""  'iniファイルにキーがない時に返ってくる値
        '設定情報を読み込む。上記外のキーについては失敗し、nothingの値が返ってくる。
        GetPrivateProfileString(ApName, KeyName, [nothing], RetVal, Len(RetVal), m_FileName)
        Return Left(RetVal, InStr(RetVal, vbNullChar) - 1)

    End Function

    Sub WriteIniData(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String)
        ' Each call writes straight to the file named at construction.
        WritePrivateProfileString(ApName, KeyName, Param, m_FileName)
    End Sub
    Public Sub New(ByVal FileName As String)
        ' クラス初期化 ファイル名の指定は必須
        m_FileName = FileName
    End Sub
    
End Class
