' The main window of a serial-port tool that sets up or recovers a wireless network through a
' module driven by "AT…" text commands, registers remote units, and collects the text the units
' send into a growing grid. Bytes arriving on g_RS232C are cut into CR LF lines by the
' DataReceived handler. That handler raises the shared flags m_Rx_OK_Flg, m_Err and m_Next_Go for
' the sending loops, and it passes unit data to the UI thread through Invoke. Network setup, the
' Command button and the interval timer all send the same way: they write a command, then spin on
' Application.DoEvents until a flag changes or a tick-count limit passes. Because these loops
' share one pair of flags, each waits on one command at a time. Each unit's text is split into
' cells and placed in its own band of DataGridView2 columns, with row 0 holding names and column 0
' the sequence numbers, and the grid is saved, reopened and opened in Excel as Shift-JIS CSV.
Imports System.Threading
Imports System.IO.Ports
Imports System.IO
Imports System.Text

Public Class WinCT_For_Wireless

#Region "宣言"
    ''' <summary>
    ''' Bytes of the line still being received. The list is kept between DataReceived calls, so a
    ''' line split across two reads is joined before it is decoded.
    ''' </summary>
    Dim lByte As List(Of Byte) = New List(Of Byte)
    ''' <summary>
    ''' Target encoding for Encoding.Convert. Received bytes are converted from g_enc to UTF-16 and
    ''' then read as a string.
    ''' </summary>
    Dim encUni As Encoding = Encoding.GetEncoding("utf-16")

    ''' <summary>
    ''' Date and time texts of each unit's latest line, indexed like g_DGV1ListData; the array has
    ''' 101 slots, 0 to 100.
    ''' </summary>
    Dim DateBuf(100) As String
    Dim TimeBuf(100) As String
    ''' <summary>
    ''' Set to True by Sepa whenever a cell is written to DataGridView2.
    ''' </summary>
    Dim Save_F As Boolean
    ''' <summary>
    ''' The retry loops run 0 To RetryCnt, so a command is sent at most seven times.
    ''' </summary>
    Private Const RetryCnt As Integer = 6

    Dim m_myAssembly As System.Reflection.Assembly = _
        System.Reflection.Assembly.GetExecutingAssembly()
    ''' <summary>
    ''' Window icons loaded from embedded resources. ON and OFF alternate on each timer tick while
    ''' collecting, and Stop is shown after a disconnect.
    ''' </summary>
    Dim myIcon_ON As System.Drawing.Icon = New System.Drawing.Icon _
        (m_myAssembly.GetManifestResourceStream  _
    ("WinCT_For_Wireless.MISC13.ICO"))
    Dim myIcon_OFF As System.Drawing.Icon = New System.Drawing.Icon _
    (m_myAssembly.GetManifestResourceStream  _
    ("WinCT_For_Wireless.MISC15.ICO"))
    Dim myIcon_Stop As System.Drawing.Icon = New System.Drawing.Icon _
    (m_myAssembly.GetManifestResourceStream  _
    ("WinCT_For_Wireless.NET01.ICO"))
    Dim clipboardText As String = ""
    ''' <summary>
    ''' Set by the receive handler, on the port's event thread, when a line "OK" arrives. A sending
    ''' loop clears it before writing and spins until it, m_Err or a time limit ends the wait.
    ''' </summary>
    Dim m_Rx_OK_Flg As Boolean = False
    ''' <summary>
    ''' Set by the receive handler after it handles an ERXDATA line from a unit found in
    ''' g_DGV1ListData. CommandSend waits on it between the two commands of a "U&amp;Q" or "Z&amp;Q"
    ''' pair.
    ''' </summary>
    Dim m_Next_Go As Boolean = False
    ''' <summary>
    ''' Set by the receive handler when a line starts with "FAIL ER". It ends the current wait as a
    ''' failure.
    ''' </summary>
    Dim m_Err As Boolean = False
    ''' <summary>
    ''' Text of ComboBox1 saved while All is unchecked and restored when All is checked again.
    ''' </summary>
    Dim m_MemoryCom As String = "Q"
    ''' <summary>
    ''' True after a CSV has been loaded by ReadCsv, False again after New.
    ''' </summary>
    Dim m_OpenFile As Boolean = False
    ''' <summary>
    ''' Names of the registered units at the time of the last ReadCsv, by record index.
    ''' </summary>
    Dim m_FirstReadName(100) As String
    Dim m_ComAll As Boolean
    Dim m_ComList As String
    ''' <summary>
    ''' True from an ECHGCH line until the next "OK", which then triggers storing the new channel.
    ''' </summary>
    Dim m_ECMemory As Boolean = False
    '保存チェックフラグ
    Dim m_RxMemory(100) As String
    ''' <summary>
    ''' Same duplicate check, but for the unit whose short address is g_ConfigAddress.
    ''' </summary>
    Dim m_RxMemory2 As String = ""
    ''' <summary>
    ''' Timer ticks counted per unit since its last periodic send.
    ''' </summary>
    Dim Counter(100) As Integer
    ''' <summary>
    ''' Per unit, the tick count of the last OK to a periodic send, or of the last re-send check.
    ''' </summary>
    Dim ListTimer(100) As Integer
    ''' <summary>
    ''' Per unit, True once a periodic send has been made. Checking All resets it to False.
    ''' </summary>
    Dim FirstTx(100) As Boolean
    ''' <summary>
    ''' The single digit appended to each sent command. Periodic first sends use 0 to 4, periodic
    ''' re-sends use 5 to 9, and the Command button uses 0 to 9. The receive handler compares the
    ''' digit echoed in each reply with these ranges.
    ''' </summary>
    Dim w(100) As Integer
    ''' <summary>
    ''' Last counter digit received per unit, used to skip a repeated reply.
    ''' </summary>
    Dim TxNoMemo(100) As Integer
    ''' <summary>
    ''' Per unit, True after a first send until a reply with digit 0 to 4 is shown. While it is
    ''' True, replies with digit 5 to 9 are shown as well.
    ''' </summary>
    Dim Txok(100) As Boolean

#End Region

    Public Sub New()
        InitializeComponent()
        ' Connect_Btn_Click has no Handles clause, so it is wired here, once per form instance.
        AddHandler Connect_Btn.Click, AddressOf Connect_Btn_Click
    End Sub

    Private Sub WinCT_For_Wireless_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Whenever this window becomes active, an open Change editor is closed.
        If Change.Visible = True Then
            Change.Close()
        End If
    End Sub

    Private Sub WinCT_For_Wireless_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '前回設定を読み込む
        Try
            ' All settings are read inside one Try. If any read throws, the reads after it are
            ' skipped and those globals keep their previous values.
            Dim I_Access As New Ini_Access(g_SettingPass)
            g_Short_AddressDisp = I_Access.GetIniData("Short Address", "Display")
            g_Channel = I_Access.GetIniData("Setting", "Channel")
            g_PAN_ID = I_Access.GetIniData("Setting", "PAN_ID")
            g_PropertyInit = I_Access.GetIniData("Property", "PropertyInit")
            m_ComAll = I_Access.GetIniData("Command Data", "All")
            m_ComList = I_Access.GetIniData("Command Data", "ComList")
            g_TimeOut = I_Access.GetIniData("TimeOut", "Time")
            g_TimeOut2 = I_Access.GetIniData("TimeOut2", "Time")
        Catch ex As Exception
        End Try


        '固定部分の追加

        DataGridView2Init()

        ' Config lines go into both the working list and the start-up copy. If the file can't be
        ' read, both lists are left as they were. The start-up copy is what Leave_Check later
        ' rebuilds the working list from.
        Try
            'ファイルからデータ読込
            Dim c() As String = System.IO.File.ReadAllLines(g_ConfigPass, g_enc)
            g_RouterData.AddRange(c)
            g_StartUpRouterData.AddRange(c)

        Catch ex As Exception
        End Try

        '子機データのデータセット
        g_RouterTog_DGV1ListData("All", 0)   '子機枠設定読込

        g_StartUpRouterTog_StartUpDGV1ListData("All", 0)   '子機枠設定読込

        ' Every loaded unit starts out alive. Leave_Check clears this flag for units that don't
        ' answer on Connect.
        For i As Integer = 0 To g_RouterData.Count - 1
            g_DGV1ListData(i).生存有無 = True
        Next

        'メインデータグリッドビュー処理
        DataGridViewSet()  'データグリッド初期化

        ' Clears the current cell, so no row looks picked after the grid is filled.
        DataGridView1.CurrentCell = Nothing  '選択を解除

        'ダブルバッファにする
        DoubleBuffer(DataGridView1, True)
        DoubleBuffer(DataGridView2, True)

        'コマンドデータチェック等復活
        ALL_CheckBox.Checked = m_ComAll
        ' Assigning Text raises ComboBox1_TextChanged, which writes the same value back to the ini
        ' file.
        ComboBox1.Text = m_ComList
        ' The three one-letter entries are sent as one payload each. CommandSend treats "U&Q" and
        ' "Z&Q" as two commands sent in turn.
        ComboBox1.Items.Add("Q")
        ComboBox1.Items.Add("Z")
        ComboBox1.Items.Add("U")
        ComboBox1.Items.Add("U&Q")
        ComboBox1.Items.Add("Z&Q")

        ' The label shows the start time now and, later, the time of the last line written to the
        ' grid.
        Dim timer As Date = System.DateTime.Now
        NowTime_Label.Text = timer.ToString("yyyy/MM/dd HH:mm:ss")

        'Logの出力

        LogClass.DebugLogType = 0

    End Sub

    Private Sub WinCT_For_Wireless_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Under On Error Resume Next, a failing call is skipped and its error is left in Err. This
        ' is why the port steps at the end still run, and their errors are swallowed, even if
        ' g_RS232C was never opened.
        On Error Resume Next
        'ウインドウが閉じられようとしているとき
        CloseDialogDataMain(e)
        ' CloseDialogDataMain can cancel the close through e, and then nothing else runs.
        If e.Cancel = True Then
            Exit Sub
        End If


        ' Err is not cleared before this call, so an error left by CloseDialogDataMain is also
        ' reported by the check that follows.
        CloseDialogMain(e)

        ' A data or config file that could not be written is reported and keeps the window open.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical, g_WindTitle)
            e.Cancel = True
        End If
        If e.Cancel = True Then
            Exit Sub
        End If

        '============== プログラム終了時 ===============

        ' イベント登録解除
        RemoveHandler g_RS232C.DataReceived, AddressOf RS232C_DataReceive_Event

        ' The receive handler is detached before the last command, so a reply to it is not
        ' processed during shutdown. The short sleeps space the write from the detach and from the
        ' close.
        System.Threading.Thread.Sleep(10)

        ' Reverses the "ATSREG S05 1" that both network sequences send, before the port is closed.
        g_RS232C.WriteLine("ATSREG S05 0")
        System.Threading.Thread.Sleep(10)
        g_RS232C.Close()

    End Sub

    '************************************************************
    '*    内 容 : シリアルポート受信ハンドラ                    *
    '************************************************************
    Public Sub RS232C_DataReceive_Event(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)

        ' Takes every byte buffered at this moment. A line may end in a later event, which is why
        ' bytes gather in lByte.
        Dim RecvByteLength As Integer = g_RS232C.BytesToRead
        Dim RecvData(RecvByteLength - 1) As Byte
        Dim RxData As String
        ' Static, so the channel seen in an ECHGCH line survives until the "OK" line that comes in
        ' a later call.
        Static Channel_Memo As String = ""

        g_RS232C.Read(RecvData, 0, RecvByteLength)


        ' Bytes are appended one by one so that several lines in one read are each handled as soon
        ' as their CR LF is seen.
        For i As Integer = 0 To RecvData.Length - 1
            lByte.Add(RecvData(i))

            'CRLFが連続して届いていればデータに加える
            If lByte.Count > 2 AndAlso lByte(lByte.Count - 2) = 13 AndAlso lByte(lByte.Count - 1) = 10 Then
                ' The finished line, with its CR LF, is copied out and the buffer is cleared for
                ' the next line. The test before this needs at least one byte ahead of the CR LF.
                Dim b(lByte.Count - 1) As Byte
                For n As Integer = 0 To lByte.Count - 1
                    b(n) = lByte.Item(n)
                Next
                lByte.Clear()
                ' RxData keeps its trailing CR LF. This is why the OK tests below compare with
                ' "OK" & vbCrLf, and why EJOINED lines are 37 characters long.
                Dim unicodeBytes As Byte() = Encoding.Convert(g_enc, encUni, b)
                RxData = encUni.GetString(unicodeBytes)

                '空白挿入部分スペースに置き換える
                RxData = RxData.Replace("~", " ")

                'CHデータ取得
                If Mid(RxData, 1, 6) = "ECHGCH" Then
                    ' The channel is read as hex from characters 8 and 9: for example "1A" gives
                    ' 26. It is kept both for the later store and as the current channel.
                    Channel_Memo = Convert.ToInt32(Mid(RxData, 8, 2), 16)
                    g_Channel = Convert.ToInt32(Mid(RxData, 8, 2), 16)

                    m_ECMemory = True
                End If

                ' This test comes before the plain OK test, so this "OK" is used up here and does
                ' not set m_Rx_OK_Flg. The module is told to store its data, every working record
                ' gets the new channel in Freqeency, and the config file is reread, updated in the
                ' same way and written back.
                If m_ECMemory = True AndAlso RxData = "OK" & vbCrLf Then
                    g_RS232C.WriteLine("ATSTRPERDATA") 'データの書き込み
                    '上位
                    For k As Integer = 0 To g_RouterData.Count - 1
                        g_DGV1ListData(k).Freqeency = Channel_Memo
                    Next
                    MemoryInfoTog_Router()
                    'Appツール上位
                    g_AgilityRouterData.Clear()
                    ' The config file is read again from disk here, not copied from g_RouterData,
                    ' and then rewritten with the new channel.
                    g_AgilityRouterData.AddRange(System.IO.File.ReadAllLines(g_ConfigPass, g_enc))
                    g_AgilityRouterTog_AgilityDGV1ListData("All", 0)

                    For l As Integer = 0 To g_AgilityRouterData.Count - 1
                        g_AgilityDGV1ListData(l).Freqeency = Channel_Memo
                    Next
                    g_AgilityUpMemoryInfoTog_AgilityUpRouter()

                    File.WriteAllLines(g_ConfigPass, g_AgilityRouterData.ToArray, g_enc)
                    m_ECMemory = False

                    Exit Sub

                End If

                'ESREGによるCHデータ取得
                If Mid(RxData, 1, 5) = "ESREG" Then
                    ' An ESREG reply carries the channel in hex at characters 7 and 8.
                    g_Channel = Convert.ToInt32(Mid(RxData, 7, 2), 16)
                End If
                'OK受信
                If RxData = "OK" & vbCrLf Then
                    ' Wakes whichever sending loop is waiting for OK. The handler then returns.
                    m_Rx_OK_Flg = True
                    Exit Sub
                End If
                'ERRのキャッチ
                If Mid(RxData, 1, 7) = "FAIL ER" Then
                    ' Any text after the "FAIL ER" prefix counts the same way.
                    m_Err = True
                    Exit Sub
                End If

                '電文データのキャッチ
                Select Case DataCheck(RxData)
                    ' A unit has joined. It is matched to a record by its long address, or it is
                    ' appended as a new record.
                    Case "EJOINED"   '子機登録
                        Dim No As Integer = 0

                        Dim DataSet As String = g_RouterDatag_DGV1ListDataSet(RxData, No)
                        Select Case DataSet
                            ' "復活" means a known unit rejoined. Its row, found at index No, is
                            ' made editable and given its normal colour again.
                            Case "復活"
                                MainDataListRisen(No, DataGridView1)
                            ' "新規" means a record was appended. The case that comes back when 100
                            ' units are already registered is not handled, so such a unit gets no
                            ' row.
                            Case "新規"
                                ' The new record is the last one, at index g_RouterData.Count - 1,
                                ' because the append happened just before.
                                Dim AddData As Memory_Info = g_DGV1ListData(g_RouterData.Count - 1)
                                MainDataListConnect(AddData, DataGridView1)

                                ConfigDataLisit(AddData)
                        End Select
                    Case "ERXDATA"    '電文データ取得

                        ' Only the first 54 characters of the line go to the debug log.
                        LogClass.OutDebugLog(Mid(RxData, 1, 54), "")

                        ' Fields are taken by fixed position: length in hex at 17–18, short
                        ' address at 12–15, RSSI at 20–21, counter digit at 39, and the unit's
                        ' text from 40 onward.
                        Dim s_RxLength As String = RxLength(RxData)
                        Dim RxAddress As String = RxShortAddress(RxData)
                        Dim s_WeightData As String = RxWeightData(RxData)
                        Dim s_RSSI As String = RxRSSIData(RxData)
                        Dim s_BroadCastData As String = RxTxNo(RxData)

                        ' A line from the unit open in ConfigProperty is passed there only when
                        ' g_Send_Start is False and the line differs from the last one seen from
                        ' that unit.
                        If g_ConfigAddress = RxAddress Then
                            If m_RxMemory2 <> RxData Then
                                If g_Send_Start = False Then
                                    m_RxMemory2 = RxData
                                    ConfigPropertyLisit(s_WeightData, s_RSSI)
                                End If
                            End If
                        End If

                        ' No is the index Array.IndexOf finds for the short address in
                        ' g_DGV1ListData. A result of -1 returns from the handler without setting
                        ' m_Next_Go.
                        Dim no As Integer = Array.IndexOf(g_DGV1ListData, RxAddress)

                        If no = -1 Then

                            Exit Sub
                        End If

                        '' 対象がDGV1に登録されてないものの場合は
                        ''  なんにもしない
                        If g_DGV1ListData(no).DGV1有無 = 1 Then

                            '頻繁に来て２回同じのが來てる対応

                            If m_RxMemory(no) <> RxData Then
                                ' The test monitor is fed whether or not collection is running.
                                ' Only while collecting does the text also go to DataGridView2.
                                m_RxMemory(no) = RxData
                                TestDGV1Lisit(s_WeightData, RxAddress)
                                If g_DataCollection = True Then
                                    ' "_" in the digit position means no counter digit, so every
                                    ' such line is shown.
                                    If s_BroadCastData = "_" Then
                                        DGV2List(s_WeightData, no)

                                        LogClass.OutDebugLog("↑----表示OK", "")

                                    Else
                                        ' A reply repeating the last digit from this unit is
                                        ' skipped. Digits are compared as numbers after conversion
                                        ' from the string.
                                        If TxNoMemo(no) <> s_BroadCastData Then

                                            ' Digits 0 to 4 answer a first send. Showing one
                                            ' clears Txok, so a later re-send reply for the same
                                            ' round is dropped. For example, "Q3" is sent, a reply
                                            ' with 3 is shown, and a reply with 5 to the re-send
                                            ' "Q5" is then ignored.
                                            If s_BroadCastData >= 0 AndAlso s_BroadCastData <= 4 Then

                                                DGV2List(s_WeightData, no)

                                                LogClass.OutDebugLog("↑----表示OK", "")

                                                Txok(no) = False

                                            End If

                                            ' Digits 5 to 9 answer a re-send. They are shown only
                                            ' while Txok is still True, that is, when no 0 to 4
                                            ' reply has been shown since the last first send.
                                            If s_BroadCastData >= 5 AndAlso s_BroadCastData <= 9 Then
                                                If Txok(no) = True Then
                                                    DGV2List(s_WeightData, no)

                                                    LogClass.OutDebugLog("↑----表示OK", "")

                                                End If

                                            End If
                                        End If

                                        ' The digit is remembered even when its line was not
                                        ' shown, so the next repeat of it is also skipped.
                                        TxNoMemo(no) = s_BroadCastData

                                    End If
                                End If
                            End If

                        End If

                        ' Reached only for lines whose address matched a record, which is what
                        ' CommandSend waits for between a command pair.
                        m_Next_Go = True

                End Select

            End If
        Next

    End Sub
    '************************************************************
    '*    内 容 : データの種類を取得する                        *
    '************************************************************
    Private Function DataCheck(ByVal RxData As String) As String
        ' The line type is taken from its first seven characters. ERXDATA is always accepted,
        ' EJOINED only when the line with its CR LF is 37 characters long, and every other line
        ' gets "".
        Dim Reaponse_DataCheck As String
        Dim CLen As Integer
        Dim CK As String

        CLen = Len(RxData)

        CK = Mid(RxData, 1, 7)
        Select Case CK
            Case "ERXDATA"       'CR LFを含める
                Reaponse_DataCheck = Convert.ToInt32(Mid(RxData, 17, 2), 16)

                Return "ERXDATA"
            Case "EJOINED"      '子機登録時 これ入力前に同一ddのものを削除
                ' 37 characters is the full EJOINED line including CR LF; the address fields are
                ' cut out of it by position.
                If CLen = 37 Then
                    Return "EJOINED"

                End If

        End Select
        Return ""
    End Function
    'ネットワーク作成
    Public Function NetWork_Making() As Boolean

        ' Returns False when all steps ran, and True when the setting is invalid, the Setting form
        ' was closed or a port exception occurred. Each step sends its command up to twice and
        ' waits, with no time limit, for OK or FAIL ER. After two errors it still moves on to the
        ' next step.
        Setting.Channel_Box.Enabled = False
        Setting.PAN_ID_Box.Enabled = False
        Setting.ProgressBar.Visible = True
        Setting.ProgressBar.Value = 0

        'ネットワーク作成処理
        '1.設定がおかしくないか確認
        If (Setting.Channel_Box.Text >= "11" And Setting.Channel_Box.Text <= "26") And (Setting.PAN_ID_Box.Text >= "0001" And Setting.PAN_ID_Box.Text <= "FFF0" And Not Setting.PAN_ID_Box.Text Like "*[!0-9A-Fa-f]*") Then

        Else
            MsgBox("SettingError", MsgBoxStyle.Critical, "SerialPort Error")
            ' The boxes are enabled again so that the setting can be corrected.
            Setting.ProgressBar.Visible = False
            Setting.Channel_Box.Enabled = True
            Setting.PAN_ID_Box.Enabled = True
            Return True
        End If

        '接続設定
        'ネットワーク作成処理

        Try

            '1.ｵｰﾄ応答禁止フラグ設定
            g_RS232C.DiscardInBuffer()
            m_Rx_OK_Flg = False
            m_Err = False
            For Set_Series As Integer = 0 To 1
                g_RS232C.WriteLine("ATSREG S04 0")  'コマンド送信
                Do
                    ' DoEvents keeps the Setting form responsive while waiting, and lets its
                    ' closing set g_Setting_Close, which ends the whole sequence at once.
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                    If g_Setting_Close Then Return True
                Loop Until m_Rx_OK_Flg = True
                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            g_RS232C.DiscardInBuffer()
            ' The progress steps are 10, 10, 50, 230, 50 and 10, which add up to 360.
            Setting.ProgressBar.Value += 10

            '2.上位コントロールELSASによるアドレス割り当て要求を行う
            m_Rx_OK_Flg = False
            m_Err = False

            For Set_Series As Integer = 0 To 1
                g_RS232C.WriteLine("ATSREG S05 1")  'コマンド送信
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                    If g_Setting_Close Then Return True
                Loop Until m_Rx_OK_Flg = True

                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            g_RS232C.DiscardInBuffer()
            Setting.ProgressBar.Value += 10

            '3.ｵｰﾄ応答無効コマンドを発行後、ｵｰﾄ応答を返信し送信側端末への開局応答を行わない

            m_Rx_OK_Flg = False
            m_Err = False

            For Set_Series As Integer = 0 To 1
                g_RS232C.WriteLine("ATSREG S10 0")  'コマンド送信
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                    If g_Setting_Close Then Return True
                Loop Until m_Rx_OK_Flg = True

                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            g_RS232C.DiscardInBuffer()
            Setting.ProgressBar.Value += 50
            '4.ﾓｼﾞｭｰﾙのANNOUNSE動作開始
            m_Rx_OK_Flg = False
            m_Err = False
            Dim ChannelNo As Integer
            For Set_Series As Integer = 0 To 1
                ' The channel is sent in hex: "26" becomes 26 and then "1A", so the line is
                ' "ATSTARTPAN 1A 0001" for PAN_ID 0001.
                ChannelNo = Val(Setting.Channel_Box.Text)
                g_RS232C.WriteLine("ATSTARTPAN " & Convert.ToString(ChannelNo, 16).ToUpper & " " & Setting.PAN_ID_Box.Text)
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                    If g_Setting_Close Then Return True
                Loop Until m_Rx_OK_Flg = True
                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            g_RS232C.DiscardInBuffer()
            Setting.ProgressBar.Value += 230
            'ELSPNPデータを無効にする
            m_Rx_OK_Flg = False
            m_Err = False
            For Set_Series As Integer = 0 To 1
                g_RS232C.WriteLine("ATSREG S10 07FFF800")
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                    If g_Setting_Close Then Return True
                Loop Until m_Rx_OK_Flg = True

                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            g_RS232C.DiscardInBuffer()
            Setting.ProgressBar.Value += 50
            '5.ｵｰﾄ応答を返信し開局応答を行わないの解除
            m_Rx_OK_Flg = False
            m_Err = False
            For Set_Series As Integer = 0 To 1
                ' The final step tells the module to store its data. The same command is sent when
                ' a channel change is stored and when the config is saved.
                g_RS232C.WriteLine("ATSTRPERDATA")
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                    If g_Setting_Close Then Return True
                Loop Until m_Rx_OK_Flg = True

                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            g_RS232C.DiscardInBuffer()
            Setting.ProgressBar.Value += 10
            Setting.ProgressBar.Visible = False
            Setting.Channel_Box.Enabled = True
            Setting.PAN_ID_Box.Enabled = True
            Return False


        Catch ex As Exception
            ' Any exception from a port call in the steps, such as writing while the port is
            ' closed, ends the sequence here and returns True.
            MsgBox("Recive TimeOutError ", MsgBoxStyle.Critical, "SerialPort Error")
            Setting.ProgressBar.Visible = False
            Setting.Channel_Box.Enabled = True
            Setting.PAN_ID_Box.Enabled = True
            Return True
        End Try

    End Function

    Private Sub MainDataListConnect(ByVal AddData As Memory_Info, ByVal c As DataGridView)

        '新規
        If Me.InvokeRequired Then
            Dim d As New DlgMainDataListConnect(AddressOf MainDataListConnect)
            Me.Invoke(d, New Object() {AddData, c})
        Else
            Dim Check_F As Boolean = False
            If AddData.DGV1有無 = 1 Then
                Check_F = True
            End If

            ' Rows are added in record order, so the new row's index equals the record's index.
            c.Rows.Add(Check_F, AddData.名前)

        End If

    End Sub
    Private Sub MainDataListRisen(ByVal RowCnt As Integer, ByVal c As DataGridView)
        '復活 復活データ書き込みのみ
        If Me.InvokeRequired Then
            Dim d As New DlgMainDataListRisen(AddressOf MainDataListRisen)
            Me.Invoke(d, New Object() {RowCnt, c})
        Else
            ' A rejoined unit's row becomes clickable again and goes back from gray to the normal
            ' colour.
            c.Rows(RowCnt).ReadOnly = False
            c.Rows(RowCnt).DefaultCellStyle.ForeColor = Color.Empty

            'Config用データを１行追加する
            If Config.Visible = True Then
                ' The Config grid's row for a unit is one below the unit's index.
                Config.DataGridView1.Rows(RowCnt + 1).DefaultCellStyle.ForeColor = Color.Empty    '選択行を元に戻す
            End If
        End If

    End Sub

    Private Sub ConfigDataLisit(ByVal AddData As Memory_Info)
        'Config用データを１行追加する
        If Me.InvokeRequired Then
            Dim d As New DlgUpConfigDataLisit(AddressOf ConfigDataLisit)
            Me.Invoke(d, New Object() {AddData})
        Else
            If Config.Visible = True Then
                ' The new unit is added to the Config grid only when that window is open.
                Config.DGV1_EJOIN(AddData)
            End If
        End If
    End Sub
    Private Sub DGV2List(ByVal WeightData As String, ByVal i As Integer)

        '表示開始
        If Me.InvokeRequired Then
            Dim d As New DlgUpDGV2List(AddressOf DGV2List)
            Me.Invoke(d, New Object() {WeightData, i})
        Else
            ' The cells are written first, then the grid scrolls to its last row so the newest
            ' line is visible.
            Separate(i, WeightData)
            DataGridView2.FirstDisplayedScrollingRowIndex = DataGridView2.RowCount - 1

        End If

    End Sub

    Private Sub TestDGV1Lisit(ByVal WeightData As String, ByVal Address As String)
        '測定値の表示
        If Me.InvokeRequired Then
            Dim d As New DlgUpTestDGV1Lisit(AddressOf TestDGV1Lisit)
            Me.Invoke(d, New Object() {WeightData, Address})
        Else
            ' The test monitor gets the value only while it is open.
            If TestMoniter.Visible = True Then
                TestMoniter.TestDGV1UpDate(WeightData, Address)
            End If
        End If
    End Sub

    Private Sub ConfigPropertyLisit(ByVal WeightData As String, ByVal RSSI As String)


        If Me.InvokeRequired Then
            Dim d As New DlgUpConfigProperty(AddressOf ConfigPropertyLisit)
            Me.Invoke(d, New Object() {WeightData, RSSI})
        Else
            If ConfigProperty.Visible = True Then
                ' ConfigProperty gets the value and RSSI only while it is open.
                ConfigProperty.Separate(WeightData, RSSI)
            End If
        End If
    End Sub

    Public Sub DataGridViewSet()
        'メインデータグリッドビュー処理

        For i As Integer = 0 To g_RouterData.Count - 1
            ' Rows are added in record order, so row i of DataGridView1 always stands for record
            ' i. CellValueChanged, CellMouseDown, the timer and CommandSend all rely on this.
            Dim Check_F As Boolean = False
            If g_DGV1ListData(i).DGV1有無 = 1 Then
                Check_F = True
            End If
            DataGridView1.Rows.Add(Check_F, g_DGV1ListData(i).名前)

            ' A unit that is not alive gets a read-only gray row, so its check can't be changed.
            If g_DGV1ListData(i).生存有無 = False Then
                DataGridView1.Rows(i).ReadOnly = True       'データグリッドビューがクリック
                DataGridView1.Rows(i).DefaultCellStyle.ForeColor = Color.DarkGray
            Else
                DataGridView1.Rows(i).ReadOnly = False       'データグリッドビューがクリック
                DataGridView1.Rows(i).DefaultCellStyle.ForeColor = Color.Empty
            End If

        Next

    End Sub

#Region "MainDataGridView処理"

    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        ' A change in the check column is copied into both the working and the start-up record for
        ' that row, and then both refresh calls run.
        Dim ColumnName As String = DataGridView1.Columns(e.ColumnIndex).Name

        Select Case ColumnName
            Case "Connection_Check"
                Dim Check As Boolean = DataGridView1.Rows(e.RowIndex).Cells("Connection_Check").Value

                If Check = True Then
                    g_DGV1ListData(e.RowIndex).DGV1有無 = 1
                    g_StartUpDGV1ListData(e.RowIndex).DGV1有無 = 1
                Else
                    g_DGV1ListData(e.RowIndex).DGV1有無 = 0
                    g_StartUpDGV1ListData(e.RowIndex).DGV1有無 = 0
                End If
                MemoryInfoTog_Router()
                g_StartUpMemoryInfoTog_StartUpRouter()

        End Select
    End Sub

    'チェックボックスカラムの値変更イベントハンドラ
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        ' Column 0 is the check column. Committing at once makes CellValueChanged fire on the
        ' click itself, not only when the cell loses focus.
        If DataGridView1.CurrentCellAddress.X = 0 Then
            If DataGridView1.IsCurrentCellDirty = True Then
                DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)

            End If
        End If

    End Sub

    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        'セルの選択色を透明にする
        e.PaintParts = e.PaintParts And Not _
        DataGridViewPaintParts.SelectionBackground
    End Sub

#End Region

#Region "DataGridView2処理"

#Region "入力修正フォームの展開"
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick

        ' Row 0 holds the unit names and column 0 the sequence numbers, so neither is opened for
        ' editing.
        If e.ColumnIndex = 0 Or e.RowIndex = 0 Then
            Exit Sub
        End If

        ' Change is given the cell text together with its row and column.
        Change.TextBox1.Text = DataGridView2(e.ColumnIndex, e.RowIndex).Value
        Change.Row = e.RowIndex
        Change.Col = e.ColumnIndex
        Change.Text = "Data"

        Change.Show()

    End Sub

#End Region

    Private Sub DataGridView2_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView2.RowPrePaint
        'セルの選択色を透明にする
        e.PaintParts = e.PaintParts And Not _
        DataGridViewPaintParts.SelectionBackground
    End Sub

#End Region

    ''' <summary>
    ''' The recovery sequence used by Connect. It runs like NetWork_Making but has no input check,
    ''' no progress bar and no close check. ATNETRECOVER is followed by a wait for a second OK, and
    ''' the sequence ends as soon as ATSREG S06 is answered with OK. An exception shows a message
    ''' and returns, and the caller carries on.
    ''' </summary>
    Private Sub ConnectNetWork_Making()
        'ネットワーク作成処理

        Try

            '1.ｵｰﾄ応答禁止フラグ設定 
            g_RS232C.DiscardInBuffer()
            m_Rx_OK_Flg = False
            m_Err = False
            For Set_Series As Integer = 0 To 1
                g_RS232C.WriteLine("ATSREG S04 0")  'コマンド送信
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                Loop Until m_Rx_OK_Flg = True
                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            g_RS232C.DiscardInBuffer()

            '2.上位コントロールELSASによるアドレス割り当て要求を行う
            m_Rx_OK_Flg = False
            m_Err = False

            For Set_Series As Integer = 0 To 1
                g_RS232C.WriteLine("ATSREG S05 1")  'コマンド送信
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                Loop Until m_Rx_OK_Flg = True

                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            g_RS232C.DiscardInBuffer()

            '3.ネットワーク復旧要求を行う

            m_Rx_OK_Flg = False
            m_Err = False

            For Set_Series As Integer = 0 To 1
                g_RS232C.WriteLine("ATNETRECOVER")
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                Loop Until m_Rx_OK_Flg = True

                If m_Rx_OK_Flg = True Then
                    Exit For
                End If
            Next
            '4.OK受信を待つ
            m_Rx_OK_Flg = False
            ' This second wait has no time limit and no exit on m_Err, so it holds Connect until
            ' another "OK" line arrives.
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop Until m_Rx_OK_Flg = True

            '5.オート応答禁止フラグを見て応答禁止状態でなくなったら送信再開へ
            g_RS232C.DiscardInBuffer()
            m_Rx_OK_Flg = False
            m_Err = False

            For Set_Series As Integer = 0 To 1
                g_RS232C.WriteLine("ATSREG S06")
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If m_Err = True Then
                        Exit Do
                    End If
                Loop Until m_Rx_OK_Flg = True

                ' OK to S06 ends the sequence. After two failed attempts it simply falls through.
                If m_Rx_OK_Flg = True Then
                    Exit Sub
                End If
            Next

        Catch ex As Exception
            MsgBox("Recive TimeOutError ", MsgBoxStyle.Critical, "SerialPort Error")
            Exit Sub
        End Try


    End Sub

    '新規登録処理2
    Private Function g_RouterDatag_DGV1ListDataSet(ByVal EJOINDATA As String, ByRef No As Integer) As String
        ' Characters 9 to 24 hold the 16-character long address, which is split 6-4-6: for example
        ' "ABCDEF0123456789" becomes "ABCDEF-0123-456789". The short address is at characters 26
        ' to 29.
        Dim c As String = Mid(EJOINDATA, 9, 16)

        Dim Set_Address As String = Mid(c, 1, 6) & "-" & Mid(c, 7, 4) & "-" & Mid(c, 11, 6)
        Dim Set_Shorts_Address As String = Mid(EJOINDATA, 26, 4)

        'g_DGV1ListDataの同一Addressの情報がないか判定
        ' g_DGV1ListDataから同一Address情報を探す
        If g_PropertyInit = "" Then
            g_PropertyInit = "Q,:,;,111111111,1,0,1"

        End If


        For i As Integer = 0 To g_RouterData.Count - 1
            ' Record fields are split at NUL or comma, and field 3 is the long address in the same
            ' 6-4-6 form.
            Dim Set_Memories() As String = g_RouterData(i).Split(New Char() {Chr(0), ","c})

            '同一アドレスあり
            If Set_Memories(3) = Set_Address Then

                g_DGV1ListData(i).生存有無 = True
                ' A rejoin with a new short address updates the record, rewrites the config file
                ' and replaces the start-up list with a copy of the working list.
                If g_DGV1ListData(i).ShortAddress <> Set_Shorts_Address Then    'shortアドレス更新

                    g_DGV1ListData(i).ShortAddress = Set_Shorts_Address

                    MemoryInfoTog_Router()
                    File.WriteAllLines(g_ConfigPass, g_RouterData.ToArray, g_enc)
                    '起動時の設定に復旧
                    g_StartUpRouterData.Clear()

                    For StartUp As Integer = 0 To g_RouterData.Count - 1
                        g_StartUpRouterData.Add(g_RouterData.Item(StartUp))
                    Next

                End If

                ' No returns the matching record's index, which is also its DataGridView1 row.
                No = i
                Return "復活"
            End If
        Next

        ' At most 100 units. With 100 already registered, the unit is not added and the returned
        ' text matches no case in the receive handler.
        If g_RouterData.Count < 100 Then
            '上位と下位の名前・PANID・Channel・Shotアドレスを更新読み込み
            g_RouterData.Add("No." & (g_RouterData.Count + 1).ToString & "," & g_PAN_ID & "," & g_Channel & "," & Set_Address & "," & Set_Shorts_Address & "," & g_PropertyInit)
            g_RouterTog_DGV1ListData("One", g_RouterData.Count - 1)
            g_DGV1ListData(g_RouterData.Count - 1).生存有無 = True

            Return "新規"

        Else
            Return "子機ｵｰﾊﾞｰ"

        End If


    End Function
    ''' <summary>
    ''' Splits one line of unit text into cells using that unit's options, calling Sepa for each
    ''' cell. With Unit and Space on, and neither Set character used, "+0012.34 g" becomes
    ''' "+0012.34" and " g": the space after a number closes the number and starts the next cell.
    ''' Then the name is written to row 0 and the unit's row count is advanced.
    ''' </summary>
    Private Sub Separate(ByVal i As Integer, ByVal RxData As String)

        Dim Unit_Flag As String
        Dim Comma_Flag As String
        Dim Date_Flag As String

        Dim Tmp_Text As String = ""

        Dim Decimal_Flag As Boolean = False
        Dim Set1_Tmp As String
        Dim Set2_Tmp As String

        Dim Time_Flag As String
        Dim Space_Flag As String
        Dim Tab_Flag As String
        Dim SepaStart As Integer

        Dim Set1_No As String
        Dim Set2_No As String
        Dim Desimal_Point As String

        ' The option flags are compared with 1 below; any other value leaves that option off.
        Unit_Flag = g_DGV1ListData(i).Unit有無
        Comma_Flag = g_DGV1ListData(i).Comma有無
        Space_Flag = g_DGV1ListData(i).Space有無
        Tab_Flag = g_DGV1ListData(i).Tab有無
        Set1_No = g_DGV1ListData(i).Set1有無
        Set2_No = g_DGV1ListData(i).Set2有無

        Desimal_Point = g_DGV1ListData(i).Desimal_Point
        Date_Flag = g_DGV1ListData(i).Date有無
        Time_Flag = g_DGV1ListData(i).Time有無
        Set1_Tmp = g_DGV1ListData(i).Set1Txt
        Set2_Tmp = g_DGV1ListData(i).Set2Txt
        ' This is a local copy of the unit's SepaStart. Sepa advances it once per cell, while the
        ' record's own SepaStart stays where it was.
        SepaStart = g_DGV1ListData(i).SepaStart

        Dim timer As Date = System.DateTime.Now
        Dim buf1 As String = timer.ToString("yyyy-MM-dd")
        Dim buf2 As String = timer.ToString("HH:mm:ss")

        ' The clock label shows the arrival time of the latest line.
        NowTime_Label.Text = timer.ToString("yyyy/MM/dd HH:mm:ss")

        ' The date and time cells, when turned on, come before the data cells in the row.
        If Date_Flag = 1 Then
            DateBuf(i) = buf1
            Sepa(i, SepaStart, DateBuf(i))
        End If

        If Time_Flag = 1 Then
            TimeBuf(i) = buf2
            Sepa(i, SepaStart, TimeBuf(i))
        End If
        ' The text is consumed one character per pass; the first character is cut off at the end
        ' of each pass.
        Do While Len(RxData) <> 0
            Select Case CLeft(RxData, 1)
                ' Digits and signs build the current value. A digit that equals an active Set
                ' character ends the cell instead.
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "+", "-"
                    Decimal_Flag = True
                    Select Case CLeft(RxData, 1)
                        Case Set1_Tmp
                            If Set1_No = 1 Then
                                Sepa(i, SepaStart, Tmp_Text)
                                Tmp_Text = ""
                            Else
                                Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                            End If
                        Case Set2_Tmp
                            If Set2_No = 1 Then
                                Sepa(i, SepaStart, Tmp_Text)
                                Tmp_Text = ""
                            Else
                                Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                            End If
                        Case Else
                            Tmp_Text = Tmp_Text & CLeft(RxData, 1)

                    End Select

                ' A "." splits the cell if a Set character is "." and active. Otherwise it is kept
                ' as the decimal point, written as "," when Desimal_Point is 1, so "12.5" becomes
                ' "12,5".
                Case "."
                    If ((Set1_No = 1 And Set1_Tmp = ".") Or (Set2_No = 1 And Set2_Tmp = ".")) Then
                        Sepa(i, SepaStart, Tmp_Text)
                        Tmp_Text = ""

                    Else
                        If Desimal_Point = 1 Then
                            Tmp_Text = Tmp_Text & ","
                        Else
                            Tmp_Text = Tmp_Text & "."

                        End If

                    End If
                    Decimal_Flag = False


                ' With Comma on, a comma between two digits is kept: "1,234" stays one cell, while
                ' "12,ab" splits after "12". A comma that is neither Comma nor an active Set
                ' character is simply kept as text.
                Case ","
                    If Comma_Flag = 1 Or _
                    (Set1_No = 1 And Set1_Tmp = ",") Or _
                    (Set2_No = 1 And Set2_Tmp = ",") Then

                        If Comma_Flag = 1 And "0" <= CRight(Tmp_Text, 1) And CRight(Tmp_Text, 1) <= "9" And _
                        "0" <= Mid(RxData, 2, 1) And Mid(RxData, 2, 1) <= "9" Then

                            Tmp_Text = Tmp_Text & CLeft(RxData, 1)

                        Else

                            Sepa(i, SepaStart, Tmp_Text)
                            Tmp_Text = ""

                        End If

                    Else
                        Tmp_Text = Tmp_Text & CLeft(RxData, 1)

                    End If
                    Decimal_Flag = False

                Case Chr(0) To Chr(8), Chr(10) To Chr(31)
                    ' Control characters but the tab, a separator, are shown as "<0D>" and so on.
                    '離調整区分区文字
                    Tmp_Text = Tmp_Text & "<" & CRight(Hex(256 + Asc(CLeft(RxData, 1))), 2) & ">"

                ' Letters, space, tab and other characters come here.
                Case Else
                    If Unit_Flag = 1 Then
                        ' With Unit on, a character right after a number closes the number and
                        ' begins a new cell. For example "12.5kg" gives "12.5" and "kg".
                        If Decimal_Flag = True Then
                            Sepa(i, SepaStart, Tmp_Text)
                            Tmp_Text = CLeft(RxData, 1)
                        Else
                            Select Case CLeft(RxData, 1)
                                Case Set1_Tmp
                                    If Set1_No = 1 Then
                                        Sepa(i, SepaStart, Tmp_Text)
                                        Tmp_Text = ""
                                    Else
                                        Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                                    End If
                                Case Set2_Tmp
                                    If Set2_No = 1 Then
                                        Sepa(i, SepaStart, Tmp_Text)
                                        Tmp_Text = ""
                                    Else
                                        Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                                    End If
                                ' A space splits only at the last space of a run, so "1   2" gives
                                ' "1" and "2" rather than empty cells in between.
                                Case " "
                                    If Space_Flag = 1 Or _
                                    (Set1_No = 1 And Set1_Tmp = " ") Or _
                                    (Set2_No = 1 And Set2_Tmp = " ") Then
                                        '連続スペースは１つに

                                        If Mid(RxData, 2, 1) <> " " Then
                                            Sepa(i, SepaStart, Tmp_Text)
                                            Tmp_Text = ""
                                        End If
                                        Decimal_Flag = False

                                    Else
                                        Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                                    End If

                                Case vbTab
                                    If Tab_Flag = 1 Then
                                        Sepa(i, SepaStart, Tmp_Text)
                                        Tmp_Text = ""
                                    Else
                                        Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                                    End If
                                    Decimal_Flag = False

                                Case Else
                                    Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                            End Select

                        End If

                        ' After any non-number character, the next character is no longer treated
                        ' as following a number.
                        Decimal_Flag = False
                    Else
                        Select Case CLeft(RxData, 1)
                            Case Set1_Tmp
                                If Set1_No = 1 Then
                                    Sepa(i, SepaStart, Tmp_Text)
                                    Tmp_Text = ""
                                Else
                                    Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                                End If
                            Case Set2_Tmp
                                If Set2_No = 1 Then
                                    Sepa(i, SepaStart, Tmp_Text)
                                    Tmp_Text = ""
                                Else
                                    Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                                End If
                            Case " "
                                If Space_Flag = 1 Or _
                                (Set1_No = 1 And Set1_Tmp = " ") Or _
                                (Set2_No = 1 And Set2_Tmp = " ") Then
                                    '連続スペースは１つに

                                    If Mid(RxData, 2, 1) <> " " Then
                                        Sepa(i, SepaStart, Tmp_Text)
                                        Tmp_Text = ""
                                    End If
                                    Decimal_Flag = False

                                Else
                                    Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                                End If

                            Case vbTab
                                If Tab_Flag = 1 Then
                                    Sepa(i, SepaStart, Tmp_Text)
                                    Tmp_Text = ""
                                Else
                                    Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                                End If
                                Decimal_Flag = False

                            Case Else
                                Tmp_Text = Tmp_Text & CLeft(RxData, 1)
                        End Select

                    End If
            End Select
            ' The first character is removed. When the text is empty the loop ends.
            RxData = CRight(RxData, Len(RxData) - 1)
        Loop
        ' Whatever is left becomes the last cell, even when it is empty.
        Sepa(i, SepaStart, Tmp_Text)
        Tmp_Text = ""

        '各データ親データ書き込み作成

        DataGridView2(g_DGV1ListData(i).SepaStart + 1, 0).Value = g_DGV1ListData(i).名前

        ' SeqNo counts the unit's data rows and is capped at 10000. At the cap, Sepa stops writing
        ' cells.
        If g_DGV1ListData(i).SeqNo < 10000 Then
            '1件上げる
            DataGridView2(0, g_DGV1ListData(i).SeqNo + 1).Value = g_DGV1ListData(i).SeqNo + 1
            g_DGV1ListData(i).SeqNo += 1

            ' The limit warning is shown once, on the line that brings the count to 10000.
            If g_DGV1ListData(i).SeqNo = 10000 Then
                Dim F_Warning As New F_Warning
                F_Warning.Show(Me)
                F_Warning.Label1.Text = "       " & Chr(34) & g_DGV1ListData(i).名前 & Chr(34) & "The preservation maximum was reached       "
            End If

        End If

        ' The count passes 9900 only once, so this warning is also shown once.
        If g_DGV1ListData(i).SeqNo = 9900 Then
            '保存件数残り100個データまで
            Dim F_Warning As New F_Warning
            F_Warning.Show(Me)
            F_Warning.Label1.Text = Chr(34) & g_DGV1ListData(i).名前 & Chr(34) & "A preservation maximum is reached by remainder 100 data"

        End If

        ' After the first data row, all columns are sized to fit their contents; after later rows
        ' only column 0 is resized.
        If g_DGV1ListData(i).SeqNo = 1 Then     'SeqnoとSepastartの読み込み順管理必須
            'データ上部追加時
            DataGridView2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End If

        DataGridView2.AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.AllCells)

    End Sub
    ''' <summary>
    ''' Writes T to grid column j + 1 in row SeqNo + 1 and advances j. Unit i's columns run from its
    ''' SepaStart up to the SepaStart of unit i + 1. When j reaches that boundary, a blank column is
    ''' inserted at j + 1 and every later unit's SepaStart moves up by one. For example, with units
    ''' 0 and 1 at 0 and 2, unit 0's third cell inserts grid column 3, and unit 1 starts at 3.
    ''' </summary>
    Private Sub Sepa(ByVal i As Integer, ByRef j As Integer, ByVal T As String)

        Save_F = True

        '分離データ
        If j >= g_DGV1ListData(i + 1).SepaStart Then  'ﾃﾞｰﾀ分離後の移動ｶﾗﾑｽﾀｰﾄ番号が同じか大きいか
            '移動
            DataGridView2.Columns.Add("", "")
            DataSift(i, j)

            '後の行の分離開始カラムを＋１する
            For k As Integer = i + 1 To 100

                g_DGV1ListData(k).SepaStart += 1

            Next

        End If

        ' Adds a column when the target column does not exist yet.
        If j + 1 >= DataGridView2.Columns.Count Then
            DataGridView2.Columns.Add("", "")
        End If

        ' The row for this line is added if it is missing. The grid stops at 10001 rows: the name
        ' row plus 10000 data rows.
        If g_DGV1ListData(i).SeqNo + 1 >= DataGridView2.Rows.Count And DataGridView2.Rows.Count < 10001 Then

            DataGridView2.Rows.Add("")

        End If
        ' At 10000 rows the cell is not written, but j still moves on.
        If g_DGV1ListData(i).SeqNo < 10000 Then
            DataGridView2(j + 1, g_DGV1ListData(i).SeqNo + 1).Value = T
        End If
        j += 1

    End Sub
    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting

        ' Row header cells (column -1) get the number RowIndex + 1, drawn right-aligned in place
        ' of the default painting.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim rect As Rectangle = e.CellBounds

            rect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                                  e.CellStyle.Font, rect, e.CellStyle.ForeColor, _
                                  TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub
    'db:ダブルバッファにするDataGridView
    'setting:ダブルバッファにするか(True/False)

    Private Sub DoubleBuffer(ByVal DB As DataGridView, ByVal setting As Boolean)
        '型情報を取得
        Dim t As Type = DB.GetType()
        'DoubleBufferedプロパティを取得
        Dim pi As System.Reflection.PropertyInfo = _
        t.GetProperty("DoubleBuffered", _
            System.Reflection.BindingFlags.NonPublic Or _
            System.Reflection.BindingFlags.Instance)
        'プロパティの値をsettingに設定する
        pi.SetValue(DB, setting, Nothing)
    End Sub

    Private Sub ConfigOpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigOpenToolStripMenuItem.Click
        Config.Show()
        ' Config is shown without blocking, and brought to the front if it was already open.
        Config.Activate()
    End Sub

    Private Sub SettingOpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingOpenToolStripMenuItem.Click
        ' Setting is shown as a modal dialog, so Activate runs only after it has closed.
        Setting.ShowDialog()
        Setting.Activate()
    End Sub

    '上段入力データExcel表示
    Private Sub ExcelOpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelOpenToolStripMenuItem.Click

        ' The data folder under the program folder is created if it is missing.
        IO.Directory.CreateDirectory(Application.StartupPath & "\data")
        Dim csvName = FileName.Text

        '.csvを除く最低４文字
        If CRight(csvName, 4) <> ".csv" Then
            ' ".csv" is added unless the name already ends in it, with case counting: "Run1"
            ' becomes "Run1.csv", and "A.CSV" becomes "A.CSV.csv".
            csvName = FileName.Text & ".csv"
        End If

        Dim csvname2 As String = Application.StartupPath & "\data\" & csvName
        ' The file is written first, so Excel opens the current grid contents.
        SaveExcel(csvname2)
        OpenExcelDelay(csvname2)

    End Sub
    Private Sub OpenExcelDelay(ByVal csvName As String)
        ' Under On Error Resume Next, if Excel can't be started or the file can't be opened, every
        ' later step fails silently and nothing is shown.
        On Error Resume Next
        Dim workBook As Object
        Dim workBooks As Object
        Dim excelObject As Object = CreateObject("Excel.Application")
        Dim workSheet As Object

        excelObject.Visible = True

        workBooks = excelObject.Workbooks
        workBook = workBooks.open(csvName)
        workSheet = workBook.Worksheets

        ' Releases the COM references. Excel stays open and visible with the workbook.
        System.Runtime.InteropServices.Marshal.FinalReleaseComObject(workSheet)
        System.Runtime.InteropServices.Marshal.FinalReleaseComObject(workBook)
        System.Runtime.InteropServices.Marshal.FinalReleaseComObject(workBooks)
        System.Runtime.InteropServices.Marshal.FinalReleaseComObject(excelObject)

    End Sub
    '保存ファイルにてDataGridView2書き込み
    Private Sub SaveExcel(ByVal fp As String)
        'fp:保存ファイルパス

        Dim sw As New StreamWriter(fp, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
        ' Every row and column is written, including the name row and the number column. Cells are
        ' joined by commas, each row ends in CR LF, the file is Shift-JIS and is overwritten, and
        ' empty cells are written as nothing.
        For line As Integer = 0 To DataGridView2.Rows.Count - 1
            For column As Integer = 0 To DataGridView2.Columns.Count - 1
                Dim CellText As String = ""
                If DataGridView2.Rows(line).Cells(column).Value IsNot Nothing Then
                    CellText = DataGridView2.Rows(line).Cells(column).Value.ToString
                End If

                If column < DataGridView2.Columns.Count - 1 Then
                    CellText = CellText & ","
                End If
                sw.Write(CellText)
            Next
            sw.Write(vbCrLf)
        Next
        sw.Close()

    End Sub

    ''' <summary>
    ''' Checked means commands are sent by hand with the Command button, and the timer's periodic
    ''' sending is off. Unchecked means periodic sending per unit. The choice is stored in the ini
    ''' file each time.
    ''' </summary>
    Private Sub ALL_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ALL_CheckBox.CheckedChanged
        'ALLチェックボックスの処理
        If ALL_CheckBox.CheckState = CheckState.Checked Then

            ComboBox1.Enabled = True
            ComboBox1.Text = m_MemoryCom
            '定期送信有効
            If g_DataCollection Then
                Command_Btn.Enabled = True

                '送信許可フラグ
                g_Send_Start = False
                ' Periodic state is reset for all 101 slots, so timing starts from zero when
                ' periodic sending resumes.
                For i As Integer = 0 To 100
                    Counter(i) = 0
                    ListTimer(i) = 0
                    FirstTx(i) = False
                Next
            End If

            'モニタ用コマンドボタン有効
            If TestMoniter.Visible = True Then

                Command_Btn.Enabled = True

            End If

        Else
            ' The current command is remembered and the box is blanked while All is off.
            m_MemoryCom = ComboBox1.Text
            ComboBox1.Text = ""
            ComboBox1.Enabled = False

            '定期送信有効
            If g_DataCollection Then
                Command_Btn.Enabled = False

                '送信不許可フラグ
                g_Send_Start = True
            End If
            'モニタ用コマンドボタン無効
            If TestMoniter.Visible = True Then
                Command_Btn.Enabled = False

            End If
        End If

        Dim I_Access As New Ini_Access(g_SettingPass)

        ' The check state is written to the ini file each time it changes.
        I_Access.WriteIniData("Command Data", "All", ALL_CheckBox.Checked)

    End Sub

    ''' <summary>
    ''' Rebuilds the grid's fixed frame: one gray, frozen row for names and one gray, frozen column
    ''' for sequence numbers. Data is added to the right of that column and below that row.
    ''' </summary>
    Public Sub DataGridView2Init()
        With DataGridView2
            .Columns.Add("", "")
            .Rows.Add("")

            .ColumnHeadersVisible = False 'ヘッダー非表示
            .RowHeadersVisible = False 'ヘッダー非表示
            .Rows(0).DefaultCellStyle.BackColor = SystemColors.Control  '入力不可セル設定 設定済
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control  '入力不可セル設定
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(0).Selected = False  '設定済
            .Rows(0).Frozen = True      '先頭行固定
            .Columns(0).Frozen = True   '先頭行固定
        End With

    End Sub


    ''' <summary>
    ''' Inserts a blank column at grid index k + 1 by shifting every row's values from that column
    ''' one place right. For example, with k = 2 the old columns 3 and 4 move to 4 and 5, and column
    ''' 3 is left empty. Sepa adds the extra column before this is called.
    ''' </summary>
    Private Sub DataSift(ByVal i As Integer, ByVal k As Integer)
        'DataGrid1クリア後上段データ付け

        Dim Row As Integer
        Dim Column As Integer

        For Row = 0 To DataGridView2.RowCount - 1
            For Column = DataGridView2.ColumnCount - 2 To k Step -1
                DataGridView2.Item(Column + 1, Row).Value = DataGridView2.Item(Column, Row).Value
            Next
            ' Column k + 1 received a copy of column k during the shift, and is emptied here.
            DataGridView2.Item(k + 1, Row).Value = ""
        Next


    End Sub

    Private Function RxShortAddress(ByVal RxData As String) As String

        ' The short address sits at characters 12 to 15 of an ERXDATA line.
        Return Mid(RxData, 12, 4)

    End Function
    Private Function RxWeightData(ByVal RxData As String) As String
        ' Characters 17 and 18 give a length in hex, and 17 is subtracted to get the length of the
        ' text from character 40. For example "1A" is 26, so 9 characters are taken.
        Dim Weight_Length As Integer = (Convert.ToInt32(Mid(RxData, 17, 2), 16)) - 17

        Return Mid(RxData, 40, Weight_Length)
    End Function

    Private Function RxRSSIData(ByVal RxData As String) As String
        ' RSSI is the two characters at 20 and 21.
        Return Mid(RxData, 20, 2)

    End Function

    Private Function RxTxNo(ByVal RxData As String) As String

        ' The counter digit, or "_", at character 39.
        Return Mid(RxData, 39, 1)

    End Function

    Private Function RxLength(ByVal RxData As String) As String

        ' The hex length field, returned as text.
        Return Mid(RxData, 17, 2)

    End Function

    Private Sub Test_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test_Btn.Click

        ' The monitor opens only if at least one unit is checked. The loop leaves at the first
        ' checked row and returns when the last row is reached with none.
        If DataGridView1.RowCount = 0 Then
            Exit Sub
        End If

        For j As Integer = 0 To DataGridView1.RowCount - 1
            If g_DGV1ListData(j).DGV1有無 = 1 Then
                Exit For
            Else
                If j = DataGridView1.RowCount - 1 Then
                    Exit Sub
                End If
            End If
        Next

        TestMoniter.Show()
        TestMoniter.Activate()

    End Sub

    Private Sub Tx_IntervalTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tx_IntervalTimer.Tick

        ' The icon alternates on each tick while collecting, as a sign that collection is running.
        Static m_open_flg As Boolean

        If g_DataCollection = True Then
            '点滅処理
            If m_open_flg = True Then
                Me.Icon = myIcon_ON
                m_open_flg = False
            Else
                Me.Icon = myIcon_OFF
                m_open_flg = True
            End If

        End If

        '受信タイムチェック
        Static ReSend_Flag(100) As Boolean
        ' These statics keep per-unit state across ticks. ReSend_Flag is True after an OK,
        ' TimeOut_Flag True after a time-out, and SeqNoMemo holds the row count at the last OK.
        Static TimeOut_Flag(100) As Boolean
        Static SeqNoMemo(100) As Integer

        ' Send times are local to one tick. Each wait measures g_TimeOut from its own start.
        Dim Send_Time(100) As Integer


        If g_Send_Start Then
            Dim k As Integer

            ' The timer runs only while g_Send_Start is True. Each unit with interval sending on,
            ' checked, and a positive interval counts one tick here.
            For k = 0 To DataGridView1.RowCount - 1
                '送信時間になっているとき
                'Ch=2にならないように。
                '通常送信で送信してるところもインタバルタイマーを進める。
                If g_DGV1ListData(k).InterVal = 1 AndAlso _
                g_DGV1ListData(k).DGV1有無 = 1 AndAlso g_DGV1ListData(k).InterValSec > 0 Then
                    Counter(k) += 1
                    ' Tick counts are logged for unit 0 only.
                    If k = 0 Then
                        LogClass.OutDebugLog(Counter(0).ToString & "秒--Ch0", "")
                    End If

                End If
            Next

            Try

                '定時送信開始
                For k = 0 To DataGridView1.RowCount - 1
                    '送信時間になっているとき
                    'Ch=2にならないように。
                    '通常送信で送信してるところもインタバルタイマーを進める。

                    If g_DGV1ListData(k).InterVal = 1 AndAlso g_DGV1ListData(k).DGV1有無 = 1 AndAlso g_DGV1ListData(k).InterValSec > 0 AndAlso Counter(k) >= g_DGV1ListData(k).InterValSec Then

                        ' The unit is due. Its count restarts, its flags are cleared, and stale
                        ' port data is dropped so an earlier OK can't end this wait.
                        Counter(k) = 0
                        FirstTx(k) = True
                        '<送信データ>OK | Not 受信データありへ --------------------->
                        ReSend_Flag(k) = False
                        TimeOut_Flag(k) = False

                        '受信バッファー、送信バッファクリア
                        g_RS232C.DiscardInBuffer()
                        g_RS232C.DiscardOutBuffer()
                        m_Rx_OK_Flg = False
                        m_Err = False

                        Send_Time(k) = Environment.TickCount

                        ' The first-send digit cycles 1, 2, 3, 4, 0, and so on, staying within the
                        ' 0 to 4 range.
                        w(k) += 1

                        If w(k) >= 5 Then
                            w(k) = 0
                        End If
                        ' Txok is set before sending so that the reply is shown. The command
                        ' carries the short address, a two-digit payload length (Command length +
                        ' 1) and the command with the digit, so Command "Q" with digit 3 gives
                        ' "ATTXDATAU 0 0 <short> 02 Q3".
                        Txok(k) = True

                        '初回送信データ
                        g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(k).ShortAddress & " " & (g_DGV1ListData(k).Command.Length + 1).ToString("00") & " " & g_DGV1ListData(k).Command & w(k).ToString)

                        LogClass.OutDebugLog("ATTXDATAU 0 0 " & g_DGV1ListData(k).ShortAddress & " " & (g_DGV1ListData(k).Command.Length + 1).ToString("00") & " " & g_DGV1ListData(k).Command & w(k).ToString & "   Ch" & k.ToString & "--送信", "")

                        ' Waits until OK, FAIL ER, or g_TimeOut milliseconds have passed.
                        Do
                            Application.DoEvents()

                        Loop Until m_Rx_OK_Flg OrElse m_Err OrElse Environment.TickCount - Send_Time(k) > g_TimeOut

                        'ERROR受信
                        If m_Err = True Then
                            ReSend_Flag(k) = False
                        End If

                        'OK受信
                        If m_Rx_OK_Flg = True Then
                            ' On OK, the re-send clock starts and the row count is remembered, so
                            ' the third pass can tell whether new data arrived.
                            ReSend_Flag(k) = True
                            ListTimer(k) = Environment.TickCount

                            SeqNoMemo(k) = g_DGV1ListData(k).SeqNo

                            LogClass.OutDebugLog("                           Ch" & k.ToString & "--受信OK", "")

                        End If

                        'OK未受信

                        If Environment.TickCount - Send_Time(k) > g_TimeOut Then
                            ' A time-out means this unit is neither retried in the next pass nor
                            ' checked for re-sending.
                            LogClass.OutDebugLog("                           Ch" & k.ToString & "--ﾀｲﾑｱｳﾄｴﾗｰ", "")

                            TimeOut_Flag(k) = True

                        End If


                    End If
                Next

                '定期送信時のフローに基づくOK未受信の場合のリトライ
                For k = 0 To DataGridView1.RowCount - 1

                    '送信時間になっているとき
                    'Ch=2にならないように。
                    '通常送信で送信してるところもインタバルタイマーを進める。

                    If g_DGV1ListData(k).InterVal = 1 AndAlso g_DGV1ListData(k).DGV1有無 = 1 AndAlso g_DGV1ListData(k).InterValSec > 0 Then

                        ' Retries sends that got FAIL ER: that is, a unit has sent before, has no
                        ' OK yet and has not timed out. The same digit is used up to 41 times. The
                        ' start time is set once, so all these retries share one g_TimeOut window.
                        Send_Time(k) = Environment.TickCount

                        For i As Integer = 0 To 40

                            ' Units that got an OK, were never sent to, or timed out are skipped.
                            If ReSend_Flag(k) = True OrElse FirstTx(k) = False OrElse TimeOut_Flag(k) = True Then
                                Exit For
                            Else
                                '<送信データ>OK | Not 受信データありへ --------------------->

                                '受信バッファー、送信バッファクリア
                                g_RS232C.DiscardInBuffer()
                                g_RS232C.DiscardOutBuffer()
                                m_Rx_OK_Flg = False
                                m_Err = False

                                '初回送信データ
                                g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(k).ShortAddress & " " & (g_DGV1ListData(k).Command.Length + 1).ToString("00") & " " & g_DGV1ListData(k).Command & w(k).ToString)

                                LogClass.OutDebugLog("ATTXDATAU 0 0 " & g_DGV1ListData(k).ShortAddress & " " & (g_DGV1ListData(k).Command.Length + 1).ToString("00") & " " & g_DGV1ListData(k).Command & w(k).ToString & "   Ch" & k.ToString & "--ﾘﾄﾗｲ送信", "")


                                Do
                                    Application.DoEvents()

                                Loop Until m_Rx_OK_Flg OrElse m_Err OrElse Environment.TickCount - Send_Time(k) > g_TimeOut

                                'ｴﾗｰ受信
                                If m_Err = True Then
                                    ' After FAIL ER the loop sends again, unless the shared time
                                    ' window has already passed.
                                    ReSend_Flag(k) = False

                                End If

                                'OK受信
                                If m_Rx_OK_Flg = True Then
                                    ReSend_Flag(k) = True
                                    ListTimer(k) = Environment.TickCount

                                    SeqNoMemo(k) = g_DGV1ListData(k).SeqNo

                                    LogClass.OutDebugLog("                           Ch" & k.ToString & "--ﾘﾄﾗｲ受信OK", "")

                                    ' A retry that gets OK ends the retries for this unit, with
                                    ' the same bookkeeping as a first-send OK.
                                    Exit For


                                End If

                                'OK未受信
                                If Environment.TickCount - Send_Time(k) > g_TimeOut Then
                                    LogClass.OutDebugLog("                           Ch" & k.ToString & "--ﾘﾄﾗｲﾀｲﾑｱｳﾄｴﾗｰ", "")

                                    ' Time-out of the shared window stops the retries and marks
                                    ' the unit as timed out.
                                    TimeOut_Flag(k) = True

                                    Exit For
                                End If

                            End If
                        Next


                    End If
                Next

                ' For units whose send was answered with OK, this pass checks whether new data
                ' arrived. Once g_TimeOut2 milliseconds have passed since the OK or the last
                ' check, an unchanged row count causes a re-send with a digit in the 5 to 9 range.
                ' No OK is waited for.
                For k = 0 To DataGridView1.RowCount - 1

                    '一旦送信して時間経過したら
                    '値の増えないリスト選択データの再送信
                    '送信時間になっているとき
                    'Ch=2にならないように。
                    '通常送信で送信してるところもインタバルタイマーを進める。
                    If g_DGV1ListData(k).InterVal = 1 AndAlso _
                    g_DGV1ListData(k).DGV1有無 = 1 AndAlso g_DGV1ListData(k).InterValSec > 0 Then

                        If ReSend_Flag(k) = True AndAlso TimeOut_Flag(k) = False Then
                            If FirstTx(k) = True Then
                                If Environment.TickCount - ListTimer(k) >= g_TimeOut2 Then

                                    ListTimer(k) = Environment.TickCount

                                    ' SeqNoMemo is updated only on OK. Until the next OK, every
                                    ' check compares with the row count at that OK.
                                    If SeqNoMemo(k) = g_DGV1ListData(k).SeqNo Then
                                        w(k) += 1

                                        '無線上の都合動作保証1000/88=12.5 
                                        'ﾘﾄﾗｲ回数次第では通信が乱れる

                                        If w(k) <= 4 Then
                                            ' The digit is moved into 5 to 9: after first sends it
                                            ' becomes 5, then 6, 7, 8, 9, then back to 5.
                                            w(k) = 5

                                        End If
                                        If w(k) >= 10 Then
                                            w(k) = 5

                                        End If

                                        g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(k).ShortAddress & " " & (g_DGV1ListData(k).Command.Length + 1).ToString("00") & " " & g_DGV1ListData(k).Command & w(k).ToString)
                                        LogClass.OutDebugLog("ATTXDATAU 0 0 " & g_DGV1ListData(k).ShortAddress & " " & (g_DGV1ListData(k).Command.Length + 1).ToString("00") & " " & g_DGV1ListData(k).Command & w(k).ToString & "   Ch" & k.ToString & "--ﾘｽﾄﾐｽﾘﾄﾗｲ送信", "")

                                    End If
                                End If
                            End If
                        End If
                    End If


                Next

            Catch ex As Exception
                ' Any exception during sending stops the timer, shows a message and puts the form
                ' back in its disconnected state.
                Tx_IntervalTimer.Stop()
                MsgBox("SerialPort be Open or it doesn't exist ", MsgBoxStyle.Critical, "SerialPort Error")

                DisConnect_Set()
                Exit Sub

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its disconnected state.
    ''' </summary>
    Private Sub DisConnect_Set()
        g_DataCollection = False
        g_Send_Start = False
        Connect_Btn.Text = "Connect"
        Test_Btn.Text = "Test"
        ConfigGToolStripMenuItem.Enabled = True      'メニュー
        OpenToolStripMenuItem.Enabled = True      'メニュー
        SettingSToolStripMenuItem.Enabled = True     'メニュー

        DataGridView1.Enabled = True

        DataGridView1.Columns(1).DefaultCellStyle.ForeColor = Color.Black

        Command_Btn.Enabled = False
        Tx_IntervalTimer.Stop()
        Me.Icon = myIcon_Stop
    End Sub

    ''' <summary>
    ''' Opens g_RS232C on the port named by [Setting] Port of Setting.ini. Returns False, after the
    ''' error box, when the port can't be opened.
    ''' </summary>
    Public Function RS232C_Open() As Boolean
        ' The receive handler is attached only when the port object is created, so opening the
        ' port again does not attach it twice.
        Try
            If g_RS232C Is Nothing Then
                g_RS232C = New SerialPort
                ' WriteLine ends every command with CR LF.
                g_RS232C.NewLine = vbCrLf
                AddHandler g_RS232C.DataReceived, AddressOf RS232C_DataReceive_Event
            End If
            If Not g_RS232C.IsOpen Then
                g_RS232C.PortName = New Ini_Access(g_SettingPass).GetIniData("Setting", "Port")
                g_RS232C.Open()
            End If
            Return True
        Catch ex As Exception
            MsgBox("SerialPort be Open or it doesn't exist ", MsgBoxStyle.Critical, "SerialPort Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Toggles collection on and off. The first start also recovers the network and checks which
    ''' units are still present.
    ''' </summary>
    Private Sub Connect_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' While collecting, the button stops collection.
        If g_DataCollection Then
            DisConnect_Set()
            Exit Sub
        End If

        ' Network recovery, then every unit of the start-up list is asked whether it is still there.
        If g_NetWork_On = False Then
            ' If the port can't be opened, nothing changes.
            If RS232C_Open() = False Then
                Exit Sub
            End If
            ConnectNetWork_Making()

            ' The working list is emptied, and Leave_Check fills it again from the start-up list
            ' in the same order, so record indices and rows still match.
            g_RouterData.Clear()
            ProgressBar1.Maximum = g_StartUpRouterData.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            Leave_Check()
            ProgressBar1.Visible = False

            DataGridView1.Rows.Clear()
            DataGridViewSet()
            ' Later clicks skip recovery and only start collecting again.
            g_NetWork_On = True
            Test_Btn.Enabled = True
        End If

        '収集開始
        g_DataCollection = True
        ' All checked means manual sending and the Command button; unchecked means periodic
        ' sending by the timer.
        g_Send_Start = Not ALL_CheckBox.Checked
        Command_Btn.Enabled = ALL_CheckBox.Checked
        Connect_Btn.Text = "Stop"
        Test_Btn.Text = "Monitor"
        ConfigGToolStripMenuItem.Enabled = False
        OpenToolStripMenuItem.Enabled = False
        SettingSToolStripMenuItem.Enabled = False
        DataGridView1.Enabled = False
        DataGridView1.Columns(1).DefaultCellStyle.ForeColor = Color.Gray
        ' The timer drives both the icon blinking and periodic sending.
        Tx_IntervalTimer.Start()

    End Sub

    Private Sub AllAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllAreaToolStripMenuItem.Click

        ' Every row is selected, the corner cell is deselected, and the selection is copied when
        ' there is any data row below the name row.
        For i As Integer = 0 To DataGridView2.Rows.Count - 1

            DataGridView2.Rows(i).Selected = True

        Next

        DataGridView2(0, 0).Selected = False

        If DataGridView2.RowCount >= 2 Then

            Clipboard.SetDataObject(DataGridView2.GetClipboardContent)
        End If

    End Sub

    Private Sub SelectAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAreaToolStripMenuItem.Click

        Try
            ' Any exception while copying the selection is ignored.
            Clipboard.SetDataObject(DataGridView2.GetClipboardContent)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        ' The confirmation is asked only when the grid has more than the number column, that is,
        ' when it holds some data.
        If DataGridView2.ColumnCount >= 2 Then

            Dim RetCode As DialogResult = MessageBox.Show("Will you clear this data ?", _
                                                          g_WindTitle, _
                                                          MessageBoxButtons.YesNo, _
                                                          MessageBoxIcon.Exclamation)

            If RetCode = DialogResult.No Then

                Exit Sub

            End If

        End If

        Dim ofd As New OpenFileDialog

        ofd.Filter = "CSV File(*.csv)|*.csv|Text File(*.txt)|*.txt"

        ' The current grid is rebuilt empty and then filled from the chosen file.
        If ofd.ShowDialog() = DialogResult.OK Then

            '現在のデータをクリアする
            GC.Collect()

            DataGridView2.Columns.Clear()
            DataGridView2Init()

            ReadCsv(ofd.FileName, DataGridView2)

            FileName.Text = Path.GetFileName(ofd.FileName)
            ' The first row is frozen again once the file's rows have replaced the grid.
            DataGridView2.Rows(0).Frozen = True

        End If


    End Sub

    ''' <summary>
    ''' Reads a Shift-JIS file line by line, splits each line at commas, and adds columns as needed.
    ''' Rows are cleared first, so the file's first line becomes row 0, the name row.
    ''' </summary>
    Private Sub ReadCsv(ByVal fp As String, ByVal DGV As DataGridView)

        Dim row As Integer
        Dim CsvData As String
        Dim Ary() As String
        Dim SetColumn As Integer

        Dim sr1 As New System.IO.StreamReader(fp, System.Text.Encoding.GetEncoding("SHIFT-JIS"))

        row = 0
        CsvData = ""

        DGV.Rows.Clear()

        While Not CsvData Is Nothing

            CsvData = sr1.ReadLine
            If Not CsvData Is Nothing Then

                DGV.Rows.Add()
                ' Commas are the only separator; quotes are not treated specially.
                Ary = CsvData.Split(",")

                For SetColumn = 0 To Ary.GetLength(0) - 1


                    If SetColumn > DGV.ColumnCount - 1 Then

                        DGV.Columns.Add("", "")

                    End If

                    If SetColumn < DGV.Columns.Count Then
                        DGV.Rows(row).Cells(SetColumn).Value = Ary(SetColumn)


                    End If

                Next

                row = row + 1
            End If

        End While

        sr1.Close()

        '読み込み開始時の登録台数を記憶
        For k As Integer = 0 To g_RouterData.Count - 1
            ' Unit names at load time are kept by record index.
            m_FirstReadName(k) = g_DGV1ListData(k).名前
        Next

        DGV.Rows(0).DefaultCellStyle.BackColor = SystemColors.Control

        DGV.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        ' Marks that a file is now open in the grid.
        m_OpenFile = True

    End Sub

    Private Sub SaveDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveDataToolStripMenuItem.Click

        Dim sfd As New SaveFileDialog

        sfd.FileName = FileName.Text
        sfd.Filter = "CSV File(*.csv)|*.csv|Text File(*.txt)|*.txt"

        If sfd.ShowDialog() = DialogResult.OK Then

            SaveCsv(sfd.FileName)

            FileName.Text = Path.GetFileName(sfd.FileName)

        End If
        ' g_ReadDataCnt is the number of data rows without the name row. It is set even when the
        ' dialog is cancelled.
        g_ReadDataCnt = DataGridView2.Rows.Count - 1
    End Sub

    Public Sub SaveCsv(ByVal fp As String)


        ' Same format as SaveExcel: comma-joined cells, CR LF line ends, Shift-JIS, the file
        ' overwritten.
        Dim sw As New StreamWriter(fp, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
        For line As Integer = 0 To DataGridView2.Rows.Count - 1
            For column As Integer = 0 To DataGridView2.Columns.Count - 1
                Dim CellText As String = ""
                If DataGridView2.Rows(line).Cells(column).Value IsNot Nothing Then
                    CellText = DataGridView2.Rows(line).Cells(column).Value.ToString
                End If

                If column < DataGridView2.Columns.Count - 1 Then
                    CellText = CellText & ","
                End If
                sw.Write(CellText)
            Next
            sw.Write(vbCrLf)
        Next
        sw.Close()

    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click

        ' The confirmation is asked only when the grid holds data beyond the number column.
        If DataGridView2.ColumnCount >= 2 Then
            Dim RetCode As DialogResult = MessageBox.Show("Will you clear this data ?", _
                                             g_WindTitle, _
                                             MessageBoxButtons.YesNo, _
                                             MessageBoxIcon.Question)

            If RetCode = DialogResult.No Then

                Exit Sub

            End If

        End If

        DataGridView2.Columns.Clear()
        DataGridView2Init()

        ' Fixed name shown until the grid is saved under another name.
        FileName.Text = "New.csv"
        g_ReadDataCnt = 0

        '上段seqno戻し
        For i As Integer = 0 To 100
            ' Row counts and column starts are reset for all 101 records, so the next data begins
            ' at row 1 next to the number column.
            g_DGV1ListData(i).SeqNo = 0
            g_DGV1ListData(i).SepaStart = 0

        Next

        'ファイルのオープン状態のフラグを止める
        m_OpenFile = False

        Dim timer As Date = System.DateTime.Now
        NowTime_Label.Text = timer.ToString("yyyy/MM/dd HH:mm:ss")

        DataGridView2(0, 0).Selected = False

        ' Memory in use is printed to the console before and after a collection.
        Console.WriteLine(System.GC.GetTotalMemory(False))

        System.GC.Collect()

        Console.WriteLine(System.GC.GetTotalMemory(False))

    End Sub

    Private Sub SaveConfigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveConfigToolStripMenuItem.Click

        ' Under On Error Resume Next, no error stops this method. The only check is made after the
        ' file write.
        On Error Resume Next

        g_RS232C.WriteLine("ATSTRPERDATA")

        ' Clears any error from the port command, so the check below reports only a failed file
        ' write.
        Err.Clear()
        File.WriteAllLines(g_ConfigPass, g_RouterData.ToArray, g_enc)
        ' A file that could not be written is reported instead of the success message.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical, g_WindTitle)
            Exit Sub
        End If

        '起動時の設定に復旧
        g_StartUpRouterData.Clear()

        ' After a successful save, the start-up list becomes a copy of the working list; Connect
        ' rebuilds from this copy.
        For StartUp As Integer = 0 To g_RouterData.Count - 1

            g_StartUpRouterData.Add(g_RouterData.Item(StartUp))

        Next

        MessageBox.Show("Saving Succesful ", _
                           g_WindTitle, _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Information)

    End Sub

    Private Sub EndXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndXToolStripMenuItem.Click

        ' Closing runs WinCT_For_Wireless_FormClosing, which does the shutdown work.
        Close()   'フォームを閉じる
        '終了時処理はフォーム閉じる時処理へ

    End Sub

    Private Sub Command_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command_Btn.Click

        CommandSend()

    End Sub


    ''' <summary>
    ''' Sends the ComboBox1 command to every checked unit in turn. Each send has up to seven
    ''' attempts, each waiting up to g_TimeOut. For "U&amp;Q" and "Z&amp;Q", the second command is
    ''' sent only after m_Next_Go shows that a unit's data line arrived, and that wait has no time
    ''' limit.
    ''' </summary>
    Public Sub CommandSend()

        For i As Integer = 0 To DataGridView1.RowCount - 1

            If g_DGV1ListData(i).DGV1有無 = 1 Then

                '受信バッファー、送信バッファクリア
                g_RS232C.DiscardInBuffer()
                g_RS232C.DiscardOutBuffer()
                m_Rx_OK_Flg = False
                Dim Send_Time As Integer

                ' The digit runs 1 to 9 and then 0, so replies may fall in either the 0–4 or the
                ' 5–9 range. Txok is set so that both are shown.
                w(i) += 1

                Txok(i) = True

                If w(i) >= 10 Then
                    w(i) = 0
                End If

                Select Case ComboBox1.Text

                    Case "U&Q"
                        ' m_Err is cleared on each attempt. m_Rx_OK_Flg is cleared only before the
                        ' first attempt, so an OK arriving late still ends a later wait.
                        For Retry_Serios As Integer = 0 To RetryCnt
                            m_Err = False
                            g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(i).ShortAddress & " 02" & " U" & w(i).ToString)  'コマンド送信
                            Send_Time = System.Environment.TickCount
                            Do
                                System.Windows.Forms.Application.DoEvents()
                            Loop Until m_Err OrElse m_Rx_OK_Flg = True OrElse System.Environment.TickCount - Send_Time > g_TimeOut
                            If m_Rx_OK_Flg = True Then
                                Exit For
                            End If

                        Next Retry_Serios
                        ' Blocks until a data line from a registered unit arrives, however long
                        ' that takes.
                        m_Next_Go = False
                        Do
                            System.Windows.Forms.Application.DoEvents()
                        Loop Until m_Next_Go = True
                        ' Cleared so the OK for the first command can't end the wait for the
                        ' second.
                        m_Rx_OK_Flg = False
                        For Retry_Serios As Integer = 0 To RetryCnt
                            m_Err = False
                            g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(i).ShortAddress & " 02" & " Q" & w(i).ToString)  'コマンド送信
                            Send_Time = System.Environment.TickCount
                            Do
                                System.Windows.Forms.Application.DoEvents()
                            Loop Until m_Err OrElse m_Rx_OK_Flg = True OrElse System.Environment.TickCount - Send_Time > g_TimeOut
                            If m_Rx_OK_Flg = True Then
                                Exit For
                            End If
                        Next Retry_Serios

                    Case "Z&Q"
                        For Retry_Serios As Integer = 0 To RetryCnt
                            m_Err = False
                            g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(i).ShortAddress & " 02" & " Z" & w(i).ToString)  'コマンド送信
                            Send_Time = System.Environment.TickCount
                            Do
                                System.Windows.Forms.Application.DoEvents()
                            Loop Until m_Err OrElse m_Rx_OK_Flg = True OrElse System.Environment.TickCount - Send_Time > g_TimeOut
                            If m_Rx_OK_Flg = True Then
                                Exit For
                            End If
                        Next Retry_Serios
                        m_Next_Go = False
                        Do
                            System.Windows.Forms.Application.DoEvents()
                        Loop Until m_Next_Go = True
                        m_Rx_OK_Flg = False
                        For Retry_Serios As Integer = 0 To RetryCnt
                            m_Err = False
                            g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(i).ShortAddress & " 02" & " Q" & w(i).ToString)  'コマンド送信
                            Send_Time = System.Environment.TickCount
                            Do
                                System.Windows.Forms.Application.DoEvents()
                            Loop Until m_Err OrElse m_Rx_OK_Flg = True OrElse System.Environment.TickCount - Send_Time > g_TimeOut
                            If m_Rx_OK_Flg = True Then
                                Exit For
                            End If
                        Next Retry_Serios

                    Case Else
                        For Retry_Serios As Integer = 0 To RetryCnt
                            m_Err = False
                            ' The payload length is the text length + 1 for the digit: "Q" with
                            ' digit 4 gives "02 Q4", and empty text gives "01" followed by the
                            ' digit alone.
                            g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(i).ShortAddress & " " & (ComboBox1.Text.Length + 1).ToString("00") & " " & ComboBox1.Text & w(i).ToString)  'コマンド送信
                            Send_Time = System.Environment.TickCount
                            Do
                                System.Windows.Forms.Application.DoEvents()
                            Loop Until m_Err OrElse m_Rx_OK_Flg = True OrElse System.Environment.TickCount - Send_Time > g_TimeOut


                            If m_Rx_OK_Flg = True Then

                                Exit For
                            End If
                        Next Retry_Serios

                End Select

            End If
        Next i

    End Sub


    ''' <summary>
    ''' Like CommandSend, but it sends each checked unit's own Command with no counter digit, so the
    ''' length field is the command length alone.
    ''' </summary>
    Public Sub CommandTestSend()

        For i As Integer = 0 To DataGridView1.RowCount - 1

            If g_DGV1ListData(i).DGV1有無 = 1 Then

                '受信バッファー、送信バッファクリア
                g_RS232C.DiscardInBuffer()
                g_RS232C.DiscardOutBuffer()
                m_Rx_OK_Flg = False

                Dim Send_Time As Integer

                '初回送信データ
                For Retry_Serios As Integer = 0 To RetryCnt
                    m_Err = False
                    g_RS232C.WriteLine("ATTXDATAU 0 0 " & g_DGV1ListData(i).ShortAddress & " " & g_DGV1ListData(i).Command.Length.ToString("00") & " " & g_DGV1ListData(i).Command)  'コマンド送信
                    Send_Time = System.Environment.TickCount
                    Do
                        System.Windows.Forms.Application.DoEvents()
                    Loop Until m_Err OrElse m_Rx_OK_Flg = True OrElse System.Environment.TickCount - Send_Time > g_TimeOut


                    If m_Rx_OK_Flg = True Then
                        Exit For
                    End If

                Next Retry_Serios
            End If
        Next i

    End Sub

    Private Sub Leave_Check()
        'チェックが無いものは離脱処理

        Dim Set_Name(100) As String
        Dim Set_DGV1ListNo(100) As Integer

        Dim Leave As String = ""
        Dim Leave_no As Integer = 0
        Dim Send_Time As Integer

        ' Each unit in the start-up list is asked for an acknowledgement by its short address,
        ' with up to seven attempts.
        For k = 0 To g_StartUpRouterData.Count - 1

            m_Rx_OK_Flg = False

            For Retry_Serios As Integer = 0 To RetryCnt
                m_Err = False
                g_RS232C.WriteLine("ATTXEACK " & g_StartUpDGV1ListData(k).ShortAddress)  'コマンド送信
                Send_Time = System.Environment.TickCount
                Do
                    System.Windows.Forms.Application.DoEvents()
                Loop Until m_Err OrElse m_Rx_OK_Flg = True OrElse System.Environment.TickCount - Send_Time > g_TimeOut

                ' An earlier attempt, or a reply within g_TimeOut, jumps to JMP. The last attempt,
                ' timed out or answered FAIL ER, records the unit as left, once. Both paths copy the
                ' record back into g_RouterData, so a left unit keeps its entry and is only flagged
                ' as not alive.
                If Retry_Serios = RetryCnt AndAlso m_Err = True Then


                ElseIf Retry_Serios < RetryCnt OrElse System.Environment.TickCount - Send_Time <= g_TimeOut Then

                    GoTo JMP

                End If

                ' Name and index are kept for the message and for marking the unit as not alive.
                Set_Name(Leave_no) = g_StartUpDGV1ListData(k).名前
                Set_DGV1ListNo(Leave_no) = k
                g_RouterData.Add(g_StartUpRouterData(k))

                Leave_no += 1
JMP:
                If m_Rx_OK_Flg = True Then
                    g_RouterData.Add(g_StartUpRouterData(k))

                    Exit For

                End If

            Next Retry_Serios

            ' A 500 ms pause between units.
            System.Threading.Thread.Sleep(500)

            ' The progress bar's maximum was set by the caller to the number of start-up units.
            ProgressBar1.Value = k + 1
        Next

        '離脱が有った場合

        If Leave_no > 0 Then

            ' Units that left get gray, read-only rows when DataGridViewSet runs after this.
            For i = 0 To Leave_no - 1
                Leave = Leave & Chr(34) & Set_Name(i) & Chr(34) & ","
                g_DGV1ListData(Set_DGV1ListNo(i)).生存有無 = False
            Next

            ProgressBar1.Visible = False
            ' Names are joined as quoted, comma-separated text with the trailing comma removed,
            ' then the notice text is appended.
            Leave = Leave.Trim(","c) & "Not Cheked Retry Power Supply"
            MsgBox(Leave, MsgBoxStyle.Information, "Connect Error")

        End If

    End Sub

    ''' <summary>
    ''' Collects every control under top, depth-first, with each control listed before its children.
    ''' The top control itself is not included.
    ''' </summary>
    Public Function GetAllControls(ByVal top As System.Windows.Forms.Control) As System.Windows.Forms.Control()
        Dim array As New ArrayList
        Dim control As System.Windows.Forms.Control
        For Each control In top.Controls
            array.Add(control)
            array.AddRange(GetAllControls(control))
        Next
        Return DirectCast(array.ToArray(GetType(System.Windows.Forms.Control)), System.Windows.Forms.Control())
    End Function

    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        Dim I_Access As New Ini_Access(g_SettingPass)

        ' Written on every text change, including each keystroke and the value set during Load.
        I_Access.WriteIniData("Command Data", "ComList", ComboBox1.Text)

    End Sub

    Private Sub FileName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileName.DoubleClick

        ' The same Change window is used to edit the file name as for grid cells; here it is
        ' titled "File Name".
        With Change
            .TextBox1.Text = FileName.Text
            .Text = "File Name"
        End With

        Change.Show()

    End Sub

    Private Sub DataGridView1_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown

        ' A right click selects only the clicked row and records it in g_PropertyNo for the
        ' Property menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then


            DataGridView1.ClearSelection()                  '選択を解除

            DataGridView1.Rows(e.RowIndex).Selected = True  'clickしたセルを選択
            g_PropertyNo = e.RowIndex
        End If


        'クリック可能なら
        If e.Button = Windows.Forms.MouseButtons.Left And DataGridView1.Rows(e.RowIndex).Selected And g_DGV1ListData(e.RowIndex).生存有無 Then

            ' A left click on the name toggles the check, but only for a selected row of a live
            ' unit. CellValueChanged then updates both record lists.
            Dim ColumnName As String = DataGridView1.Columns(e.ColumnIndex).Name

            Select Case ColumnName
                Case "Check_Name"
                    Dim Check As Boolean = DataGridView1.Rows(e.RowIndex).Cells("Connection_Check").Value
                    If Check = True Then

                        DataGridView1.Rows(e.RowIndex).Cells("Connection_Check").Value = False

                    Else
                        DataGridView1.Rows(e.RowIndex).Cells("Connection_Check").Value = True

                    End If


            End Select


        End If
    End Sub

    Private Sub PropertyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertyToolStripMenuItem.Click

        ' Tells ConfigProperty which form opened it, before it is shown modally.
        g_呼び出し元 = "WinCT_For_Wireless"

        ConfigProperty.ShowDialog()

    End Sub

    ''' <summary>
    ''' These delegate types let the list-update methods re-run on the UI thread through Invoke.
    ''' </summary>
    Public Delegate Sub DlgMainDataListConnect(ByVal AddData As Memory_Info, ByVal c As DataGridView)
    Public Delegate Sub DlgMainDataListRisen(ByVal RowCnt As Integer, ByVal c As DataGridView)
    Public Delegate Sub DlgUpConfigDataLisit(ByVal AddData As Memory_Info)
    Public Delegate Sub DlgUpConfigProperty(ByVal WeightData As String, ByVal RSSI As String)
    Public Delegate Sub DlgUpDGV2List(ByVal WeightData As String, ByVal i As Integer)
    Public Delegate Sub DlgUpTestDGV1Lisit(ByVal WeightData As String, ByVal Address As String)

End Class
