''' <summary>
''' Holds shared, process-wide logging settings and sends debug messages to a dated file, the
''' console or a message box, chosen by a numeric output type. OutDebugLog is the single routing
''' point, and OutStartLog and the property setters build their text and pass it through it. The
''' setters for the output type and the file name log their own change, so the new setting already
''' applies to that message.
''' </summary>
Public Class LogClass
    'Log出力に関する部分開始-----------------------------------------------

    '#使用するファイルエンコード
    Private Shared _LogEncoding As String = "shift_jis"
    Public Shared Property LogEncoding() As String
        Get
            Return _LogEncoding
        End Get
        Set(ByVal Value As String)
            _LogEncoding = Value
        End Set
    End Property
    '実行されている関数名を返します
    Public Shared Function GetMethod() As String
        ' StackFrame(1) skips this method's own frame, so the returned name is that of the caller.
        Return New System.Diagnostics.StackFrame(1).GetMethod.Name
    End Function

    Public Shared Sub OutStartLog(Optional ByVal StrPointName = "")
        ' For example, a call from Form_Load with "A" gives the text "Form_Load A start".
        Dim Method As String = New System.Diagnostics.StackFrame(1).GetMethod.Name
        If StrPointName <> "" Then
            Method = Method & " " & StrPointName
        End If
        Method &= " start"
        OutDebugLog(Method)

    End Sub

    '#デバッグログ関連#
    Public Shared Sub OutDebugLog(ByVal StrOutText As String, Optional ByVal strCaption As String = "")
        ' The caption is only shown when the output type is 3.
        If strCaption = "" Then
            strCaption = "情報"
        End If
        ' Any value outside 1 to 3 writes nothing.
        Select Case _DebugLogType
            Case 0
                Exit Sub                        '0の場合終了
            Case 1         'ファイル出力
                WriteDebugText(Format(Now, "yyyy/MM/dd HH:mm:ss ") & StrOutText)
            Case 2           'Consolへの出力
                Console.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss ") & StrOutText)
            Case 3           'MsgBoxへの出力
                MsgBox(StrOutText, MsgBoxStyle.Information, strCaption)
        End Select
    End Sub

    '#デバッグログを溜め込む出力先#
    Private Shared _DebugLogType As Integer = 0
    '0で出力してない、1でファイル出力

    Public Shared Property DebugLogType() As String
        Get
            Return _DebugLogType
        End Get
        Set(ByVal Value As String)

            ' The string is stored as an integer, so the message below shows the converted number.
            _DebugLogType = Value
            Dim StrTemp As String
            StrTemp = "デバッグログの出力先を設定" & _DebugLogType & "にしました"
            OutDebugLog(StrTemp)
        End Set
    End Property

    '#デバッグログファイル名#
    Private Shared _DebugLogName As String = Application.StartupPath & "/Debug"
    'フルパスで
    Public Shared Function GetDebugLogName() As String
        ' The date is added to the prefix, so each day gets its own file: the Debug prefix, then
        ' an eight-digit date, then .log.
        Return _DebugLogName & Format(Now, "yyyyMMdd") & ".log"

    End Function
    Public Shared Property DebugLogName() As String
        Get
            Return _DebugLogName
        End Get
        Set(ByVal Value As String)
            _DebugLogName = Value
            Dim StrTemp As String
            StrTemp = GetDebugLogName() & "にデバッグログの出力を開始しました"

            OutDebugLog(StrTemp)
        End Set
    End Property

    Private Shared Sub WriteDebugText(ByVal StrOutText As String)
        ' Any failure here, such as an unknown encoding name or a path that cannot be written, is
        ' ignored and that line is lost.
        On Error Resume Next                                                                'エラーが出ても気にしない
        'ファイルを上書きする場合　False
        Using sw As New System.IO.StreamWriter(GetDebugLogName, True, System.Text.Encoding.GetEncoding(LogEncoding))
            sw.WriteLine(StrOutText) 'ファイルに書き出す
        End Using
    End Sub
    'デバッグログ関連終了---------------------------------------------

    '#Criticalログ関連#
    '重要な処理を示します。
    '#Criticalログを溜め込む出力先#
    Private Shared _CriticalLogType As Integer = 0
    '0で出力してない、1でファイル出力

    '#クリティカルログファイル名#
    Private Shared _CliticalLogName As String = Application.StartupPath & "/Clitical"
    'フルパスで
    '#クリティカルログを出力時にMsgBoxを表示するフラグ#
    Private Shared _CriticalMessegeBoxFlag As Boolean = False
    '########################################################################################################################
    '#sqlログ関連#
    '#sqlログを溜め込む出力先#
    Private Shared _SqlLogType As Integer = 0
    '0で出力してない、1でファイル出力

    '#sqlログファイル名#
    Private Shared _SqlLogName As String = Application.StartupPath & "/Sql"
    'フルパスで

    'sqlログ関連終了
End Class
