''' <summary>
''' Keeps the state shared by the program's windows and converts router settings between two forms:
''' comma-separated text rows, which the close functions write to the config file, and slots of
''' Memory_Info records. There are three parallel sets (current, start-up snapshot and Agility),
''' each with one routine that packs slots into rows and one that unpacks rows into slots. Changes
''' made to the slots reach the file only after the matching packing routine has run. The
''' close-confirmation functions compare the current rows with the snapshot or with the file on disk
''' and, on Yes, write them to g_ConfigPass in Shift_JIS. FindComPortFromKey finds COM ports through
''' WMI by matching text in the device name, and CLeft and CRight are length-clamped substring
''' helpers.
''' </summary>
Module Main_Module
    Public g_Channel As String = ""
    Public g_PAN_ID As String = ""
    Public g_PropertyInit As String = ""

    ''' <summary>
    ''' One comma-separated row per unit; row N is packed from and unpacked into g_DGV1ListData(N),
    ''' so both must keep the same order.
    ''' </summary>
    Public g_RouterData As New List(Of String)
    ''' <summary>
    ''' Bounds 0 to 100 give 101 slots; the conversion routines index this array by row number, so a
    ''' 102nd row in g_RouterData has no slot and raises an index error.
    ''' </summary>
    Public g_DGV1ListData(100) As Memory_Info

    ''' <summary>
    ''' Snapshot of the rows that CloseDialog compares against g_RouterData; it is refilled from
    ''' g_RouterData after a successful save.
    ''' </summary>
    Public g_StartUpRouterData As New List(Of String)
    Public g_StartUpDGV1ListData(100) As Memory_Info

    Public g_AgilityRouterData As New List(Of String)
    Public g_AgilityDGV1ListData(100) As Memory_Info

    ''' <summary>
    ''' Both paths sit next to the executable, so the settings follow the install folder rather than
    ''' the user profile.
    ''' </summary>
    Public g_ConfigPass As String = Application.StartupPath & "\Config.ini"
    Public g_SettingPass As String = Application.StartupPath & "\Setting.ini"
    Public g_NetWork_On As Boolean = False
    ''' <summary>
    ''' Every read and write of g_ConfigPass in this module uses this encoding, so the file must
    ''' stay Shift_JIS for Japanese text in the rows to round-trip.
    ''' </summary>
    Public g_enc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding("shift_jis")

    Public g_Setting_Close As Boolean = False
    Public g_DataCollection As Boolean
    Public g_Send_Start As Boolean
    ''' <summary>
    ''' CloseDialogDataMain compares this with the grid's row count minus one to decide whether
    ''' unsaved data exists.
    ''' </summary>
    Public g_ReadDataCnt As Integer = 0

    Public g_Short_AddressDisp As Boolean
    ''' <summary>
    ''' CloseDialog sends the save command through this port before writing the file.
    ''' </summary>
    Public g_RS232C As System.IO.Ports.SerialPort

    Public g_呼び出し元 As String = ""
    Public g_ConfigAddress As String = ""
    Public g_TimeOut As Integer = 1000
    Public g_TimeOut2 As Integer = 2000

    Public Const g_WindTitle As String = "WinCT for Wireless"
    Public g_PropertyNo As Integer

    'キーワードを含むCOMポートを見つける
    Public Function FindComPortFromKey(ByVal keyString As String) As String
        Dim queryObj As Object
        Dim MObject As Object
        Dim MObjects As Object

        Dim RetStr As String

        ' Late-bound WMI access through GetObject; the calls on MObject and queryObj resolve at
        ' run time, so a misspelt member fails only when run.
        MObject = GetObject("winmgmts:\\.\root\cimv2")

        'PnPEntityによって検出されるCOMポートは物理的に存在する物に限られるようです。
        'それに対し、Win32_SerialPortによって検出される物は仮想的なシリアルポートも含まれる
        'ようなのです。

        MObjects = MObject.ExecQuery( _
            "Select * from Win32_PNPEntity Where (Name like '%(COM%)')")

        RetStr = ""
        For Each queryObj In MObjects
            ' String.Contains is ordinal and case-sensitive, so keyString must match the device
            ' name's exact case.
            If queryObj.Name.Contains(keyString) = True Then
                '見つかった場合
                If RetStr <> "" Then RetStr = RetStr & vbCrLf
                ' Drops the first 22 characters and the last one of each name. A 30-character name
                ' gives characters 23 to 29; a name shorter than 23 characters throws. Several
                ' matches give one port a line.
                RetStr = RetStr & queryObj.Name.Substring(22, queryObj.Name.Length - 23)
            End If
        Next
        ' Returns "" both when nothing matched and, through RetStr itself, otherwise, so callers
        ' test for "" to detect no port.
        With RetStr
            'トリムしてからReturn
            If RetStr = "" Then Return ""
            Return RetStr
        End With
    End Function

    ''' <summary>
    ''' Returns the first iLength characters, or the whole string when it is shorter: CLeft("ABCDE",
    ''' 2) gives "AB" and CLeft("ABC", 5) gives "ABC". A negative iLength makes Substring throw.
    ''' </summary>
    Public Function CLeft(ByVal stTarget As String, ByVal iLength As Integer) As String
        If stTarget.Length < iLength Then Return stTarget
        Return stTarget.Substring(0, iLength)
    End Function

    ''' <summary>
    ''' Returns the last iLength characters, or the whole string when it is shorter: CRight("ABCDE",
    ''' 2) gives "DE".
    ''' </summary>
    Public Function CRight(ByVal stTarget As String, ByVal iLength As Integer) As String
        If stTarget.Length < iLength Then Return stTarget
        Return stTarget.Substring(stTarget.Length - iLength)
    End Function

    ''' <summary>
    ''' Packs each slot back into its row, overwriting rows in place; it walks only as many slots as
    ''' g_RouterData already has rows, so it never adds or removes a row.
    ''' </summary>
    Public Sub MemoryInfoTog_Router()

        For Cnt = 0 To g_RouterData.Count - 1
            Dim cap As String

            '以下ファイルのフォーマット
            '"番地1:","PAN_ID","受信周波数","MACアドレス","ショートアドレス","命令","項目1","項目2",UnitとComma、Space、TAB、の有無,Date、Timeの有無、小数点...

            cap = g_DGV1ListData(Cnt).Unit有無 & g_DGV1ListData(Cnt).Comma有無 & _
                    g_DGV1ListData(Cnt).Space有無 & g_DGV1ListData(Cnt).Tab有無 & _
                    g_DGV1ListData(Cnt).Set1有無 & g_DGV1ListData(Cnt).Set2有無 & _
                    g_DGV1ListData(Cnt).Date有無 & g_DGV1ListData(Cnt).Time有無 & _
                    g_DGV1ListData(Cnt).Desimal_Point

            'データ群を再び文字列に戻して、セットする
            g_RouterData(Cnt) = g_DGV1ListData(Cnt).名前 & "," & g_DGV1ListData(Cnt).PAN_ID & "," & g_DGV1ListData(Cnt).Freqeency & "," & _
                   g_DGV1ListData(Cnt).MAC_Address & "," & g_DGV1ListData(Cnt).ShortAddress & "," & _
                   g_DGV1ListData(Cnt).Command & "," & g_DGV1ListData(Cnt).Set1Txt & "," & _
                   g_DGV1ListData(Cnt).Set2Txt & "," & cap & "," & _
                   g_DGV1ListData(Cnt).InterVal & "," & g_DGV1ListData(Cnt).InterValSec & "," & g_DGV1ListData(Cnt).DGV1有無

        Next Cnt

    End Sub

    ''' <summary>
    ''' Same packing as MemoryInfoTog_Router, applied to the start-up snapshot pair.
    ''' </summary>
    Public Sub g_StartUpMemoryInfoTog_StartUpRouter()

        For Cnt = 0 To g_StartUpRouterData.Count - 1
            Dim cap As String

            '以下ファイルのフォーマット
            '"番地1:","PAN_ID","受信周波数","MACアドレス","ショートアドレス","命令","項目1","項目2",UnitとComma、Space、TAB、の有無,Date、Timeの有無、小数点...

            cap = g_StartUpDGV1ListData(Cnt).Unit有無 & g_StartUpDGV1ListData(Cnt).Comma有無 & _
                    g_StartUpDGV1ListData(Cnt).Space有無 & g_StartUpDGV1ListData(Cnt).Tab有無 & _
                    g_StartUpDGV1ListData(Cnt).Set1有無 & g_StartUpDGV1ListData(Cnt).Set2有無 & _
                    g_StartUpDGV1ListData(Cnt).Date有無 & g_StartUpDGV1ListData(Cnt).Time有無 & _
                    g_StartUpDGV1ListData(Cnt).Desimal_Point

            'データ群を再び文字列に戻して、セットする
            g_StartUpRouterData(Cnt) = g_StartUpDGV1ListData(Cnt).名前 & "," & g_StartUpDGV1ListData(Cnt).PAN_ID & "," & g_StartUpDGV1ListData(Cnt).Freqeency & "," & _
                   g_StartUpDGV1ListData(Cnt).MAC_Address & "," & g_StartUpDGV1ListData(Cnt).ShortAddress & "," & _
                   g_StartUpDGV1ListData(Cnt).Command & "," & g_StartUpDGV1ListData(Cnt).Set1Txt & "," & _
                   g_StartUpDGV1ListData(Cnt).Set2Txt & "," & cap & "," & _
                   g_StartUpDGV1ListData(Cnt).InterVal & "," & g_StartUpDGV1ListData(Cnt).InterValSec & "," & g_StartUpDGV1ListData(Cnt).DGV1有無

        Next Cnt

    End Sub

    ''' <summary>
    ''' Same packing as MemoryInfoTog_Router, applied to the Agility pair.
    ''' </summary>
    Public Sub g_AgilityUpMemoryInfoTog_AgilityUpRouter()

        For Cnt = 0 To g_AgilityRouterData.Count - 1
            Dim cap As String

            '以下ファイルのフォーマット
            '"番地1:","PAN_ID","受信周波数","MACアドレス","ショートアドレス","命令","項目1","項目2",UnitとComma、Space、TAB、の有無,Date、Timeの有無、小数点...

            cap = g_AgilityDGV1ListData(Cnt).Unit有無 & g_AgilityDGV1ListData(Cnt).Comma有無 & _
                    g_AgilityDGV1ListData(Cnt).Space有無 & g_AgilityDGV1ListData(Cnt).Tab有無 & _
                    g_AgilityDGV1ListData(Cnt).Set1有無 & g_AgilityDGV1ListData(Cnt).Set2有無 & _
                    g_AgilityDGV1ListData(Cnt).Date有無 & g_AgilityDGV1ListData(Cnt).Time有無 & _
                    g_AgilityDGV1ListData(Cnt).Desimal_Point

            'データ群を再び文字列に戻して、セットする
            g_AgilityRouterData(Cnt) = g_AgilityDGV1ListData(Cnt).名前 & "," & g_AgilityDGV1ListData(Cnt).PAN_ID & "," & g_AgilityDGV1ListData(Cnt).Freqeency & "," & _
                   g_AgilityDGV1ListData(Cnt).MAC_Address & "," & g_AgilityDGV1ListData(Cnt).ShortAddress & "," & _
                   g_AgilityDGV1ListData(Cnt).Command & "," & g_AgilityDGV1ListData(Cnt).Set1Txt & "," & _
                   g_AgilityDGV1ListData(Cnt).Set2Txt & "," & cap & "," & _
                   g_AgilityDGV1ListData(Cnt).InterVal & "," & g_AgilityDGV1ListData(Cnt).InterValSec & "," & g_AgilityDGV1ListData(Cnt).DGV1有無

        Next Cnt

    End Sub

    ''' <summary>
    ''' Unpacks rows from RouterNo to the end into the matching slots, leaving slots before RouterNo
    ''' untouched; RouterNo past the last row runs no iterations.
    ''' </summary>
    Public Sub g_RouterTog_DGV1ListData(ByVal CopyCnt As String, Optional ByVal RouterNo As Integer = 0)


        Dim RowStr As String
        Dim ValueStr() As String

        For Cnt = RouterNo To g_RouterData.Count - 1
            RowStr = g_RouterData(Cnt)
            '"番地1:","PAN_ID","受信周波数","MACアドレス","ショートアドレス","命令","項目1","項目2",UnitとComma、Space、TAB、の有無、Date、Timeの有無、小数...
            ValueStr = RowStr.Split(New [Char]() {ControlChars.NullChar, ","})

            g_DGV1ListData(Cnt).名前 = ValueStr(0)
            g_DGV1ListData(Cnt).PAN_ID = ValueStr(1)
            g_DGV1ListData(Cnt).Freqeency = ValueStr(2)
            g_DGV1ListData(Cnt).MAC_Address = ValueStr(3)
            g_DGV1ListData(Cnt).ShortAddress = ValueStr(4)
            g_DGV1ListData(Cnt).Command = ValueStr(5)
            g_DGV1ListData(Cnt).Set1Txt = ValueStr(6)
            g_DGV1ListData(Cnt).Set2Txt = ValueStr(7)
            ' Mid is one-based and returns "" past the end, so a short flag field such as "10"
            ' sets Unit to "1", Comma to "0" and every later flag to "" without failing.
            g_DGV1ListData(Cnt).Unit有無 = Mid(ValueStr(8), 1, 1)
            g_DGV1ListData(Cnt).Comma有無 = Mid(ValueStr(8), 2, 1)
            g_DGV1ListData(Cnt).Space有無 = Mid(ValueStr(8), 3, 1)
            g_DGV1ListData(Cnt).Tab有無 = Mid(ValueStr(8), 4, 1)
            g_DGV1ListData(Cnt).Set1有無 = Mid(ValueStr(8), 5, 1)
            g_DGV1ListData(Cnt).Set2有無 = Mid(ValueStr(8), 6, 1)
            g_DGV1ListData(Cnt).Date有無 = Mid(ValueStr(8), 7, 1)
            g_DGV1ListData(Cnt).Time有無 = Mid(ValueStr(8), 8, 1)
            g_DGV1ListData(Cnt).Desimal_Point = Mid(ValueStr(8), 9, 1)
            g_DGV1ListData(Cnt).InterVal = ValueStr(9)
            g_DGV1ListData(Cnt).InterValSec = ValueStr(10)
            g_DGV1ListData(Cnt).DGV1有無 = ValueStr(11)
        Next Cnt


    End Sub

    ''' <summary>
    ''' Same unpacking as g_RouterTog_DGV1ListData, applied to the start-up snapshot pair.
    ''' </summary>
    Public Sub g_StartUpRouterTog_StartUpDGV1ListData(ByVal CopyCnt As String, Optional ByVal RouterNo As Integer = 0)


        Dim RowStr As String
        Dim ValueStr() As String

        For Cnt = RouterNo To g_StartUpRouterData.Count - 1
            RowStr = g_StartUpRouterData(Cnt)
            '"番地1:","PAN_ID","受信周波数","MACアドレス","ショートアドレス","命令","項目1","項目2",UnitとComma、Space、TAB、の有無、Date、Timeの有無、小数...
            ValueStr = RowStr.Split(New [Char]() {ControlChars.NullChar, ","})

            g_StartUpDGV1ListData(Cnt).名前 = ValueStr(0)
            g_StartUpDGV1ListData(Cnt).PAN_ID = ValueStr(1)
            g_StartUpDGV1ListData(Cnt).Freqeency = ValueStr(2)
            g_StartUpDGV1ListData(Cnt).MAC_Address = ValueStr(3)
            g_StartUpDGV1ListData(Cnt).ShortAddress = ValueStr(4)
            g_StartUpDGV1ListData(Cnt).Command = ValueStr(5)
            g_StartUpDGV1ListData(Cnt).Set1Txt = ValueStr(6)
            g_StartUpDGV1ListData(Cnt).Set2Txt = ValueStr(7)
            g_StartUpDGV1ListData(Cnt).Unit有無 = Mid(ValueStr(8), 1, 1)
            g_StartUpDGV1ListData(Cnt).Comma有無 = Mid(ValueStr(8), 2, 1)
            g_StartUpDGV1ListData(Cnt).Space有無 = Mid(ValueStr(8), 3, 1)
            g_StartUpDGV1ListData(Cnt).Tab有無 = Mid(ValueStr(8), 4, 1)
            g_StartUpDGV1ListData(Cnt).Set1有無 = Mid(ValueStr(8), 5, 1)
            g_StartUpDGV1ListData(Cnt).Set2有無 = Mid(ValueStr(8), 6, 1)
            g_StartUpDGV1ListData(Cnt).Date有無 = Mid(ValueStr(8), 7, 1)
            g_StartUpDGV1ListData(Cnt).Time有無 = Mid(ValueStr(8), 8, 1)
            g_StartUpDGV1ListData(Cnt).Desimal_Point = Mid(ValueStr(8), 9, 1)
            g_StartUpDGV1ListData(Cnt).InterVal = ValueStr(9)
            g_StartUpDGV1ListData(Cnt).InterValSec = ValueStr(10)
            g_StartUpDGV1ListData(Cnt).DGV1有無 = ValueStr(11)
        Next Cnt


    End Sub

    ''' <summary>
    ''' Same unpacking as g_RouterTog_DGV1ListData, applied to the Agility pair.
    ''' </summary>
    Public Sub g_AgilityRouterTog_AgilityDGV1ListData(ByVal CopyCnt As String, Optional ByVal RouterNo As Integer = 0)


        Dim RowStr As String
        Dim ValueStr() As String

        For Cnt = RouterNo To g_AgilityRouterData.Count - 1
            RowStr = g_AgilityRouterData(Cnt)
            '"番地1:","PAN_ID","受信周波数","MACアドレス","ショートアドレス","命令","項目1","項目2",UnitとComma、Space、TAB、の有無、Date、Timeの有無、小数...
            ValueStr = RowStr.Split(New [Char]() {ControlChars.NullChar, ","})

            g_AgilityDGV1ListData(Cnt).名前 = ValueStr(0)
            g_AgilityDGV1ListData(Cnt).PAN_ID = ValueStr(1)
            g_AgilityDGV1ListData(Cnt).Freqeency = ValueStr(2)
            g_AgilityDGV1ListData(Cnt).MAC_Address = ValueStr(3)
            g_AgilityDGV1ListData(Cnt).ShortAddress = ValueStr(4)
            g_AgilityDGV1ListData(Cnt).Command = ValueStr(5)
            g_AgilityDGV1ListData(Cnt).Set1Txt = ValueStr(6)
            g_AgilityDGV1ListData(Cnt).Set2Txt = ValueStr(7)
            g_AgilityDGV1ListData(Cnt).Unit有無 = Mid(ValueStr(8), 1, 1)
            g_AgilityDGV1ListData(Cnt).Comma有無 = Mid(ValueStr(8), 2, 1)
            g_AgilityDGV1ListData(Cnt).Space有無 = Mid(ValueStr(8), 3, 1)
            g_AgilityDGV1ListData(Cnt).Tab有無 = Mid(ValueStr(8), 4, 1)
            g_AgilityDGV1ListData(Cnt).Set1有無 = Mid(ValueStr(8), 5, 1)
            g_AgilityDGV1ListData(Cnt).Set2有無 = Mid(ValueStr(8), 6, 1)
            g_AgilityDGV1ListData(Cnt).Date有無 = Mid(ValueStr(8), 7, 1)
            g_AgilityDGV1ListData(Cnt).Time有無 = Mid(ValueStr(8), 8, 1)
            g_AgilityDGV1ListData(Cnt).Desimal_Point = Mid(ValueStr(8), 9, 1)
            g_AgilityDGV1ListData(Cnt).InterVal = ValueStr(9)
            g_AgilityDGV1ListData(Cnt).InterValSec = ValueStr(10)
            g_AgilityDGV1ListData(Cnt).DGV1有無 = ValueStr(11)
        Next Cnt


    End Sub

    ''' <summary>
    ''' Returns True when the window must stay open and sets e.Cancel to match. A different row
    ''' count prompts at once; an equal count walks the rows and prompts at the first one that
    ''' differs. With no difference it returns False without touching e.Cancel.
    ''' </summary>
    Public Function CloseDialog(ByVal e As System.Windows.Forms.FormClosingEventArgs) As Boolean
        '初期データとConfig設定値を比べて、異なる場合、保存メッセージ表示

        On Error Resume Next

        ' The count test comes first because the row-by-row loop below indexes the snapshot with
        ' the current list's indexes and needs equal lengths.
        If g_StartUpRouterData.Count <> g_RouterData.Count Then
            Dim result As DialogResult

            result = MessageBox.Show("Will you Save Config Data ?", g_WindTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then

                '上書き保存実行
                g_RS232C.WriteLine("ATSTRPERDATA")

                '現在のConigData記録の保持
                Dim TextLines() As String = g_RouterData.ToArray
                ' Clearing here means only an error raised by the file write is caught by the
                ' check below, not one left over from the serial send.
                Err.Clear()
                System.IO.File.WriteAllLines(g_ConfigPass, TextLines, g_enc)
                ' A file that could not be written is reported and keeps the window open, with the
                ' snapshot as it was, so the changes are offered again.
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Critical, g_WindTitle)
                    e.Cancel = True
                    Return True
                End If

                ' Refreshing the snapshot stops a later close from asking again about the changes
                ' just saved.
                g_StartUpRouterData.Clear()
                For Cnt = 0 To g_RouterData.Count - 1
                    g_StartUpRouterData.Add(g_RouterData(Cnt))
                Next
                e.Cancel = False
                Return False
            ElseIf result = DialogResult.No Then
                e.Cancel = False
                Return False
            ElseIf result = DialogResult.Cancel Then
                e.Cancel = True
                Return True
            Else
                ' Any other dialog result leaves the function with the default False.
                Exit Function
            End If
        Else
            For Memory_No = 0 To g_RouterData.Count - 1
                If g_StartUpRouterData(Memory_No) <> g_RouterData(Memory_No) Then

                    Dim result As DialogResult

                    result = MessageBox.Show("Will you Save Config Data ?", g_WindTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If result = DialogResult.Yes Then

                        g_RS232C.WriteLine("ATSTRPERDATA")

                        Dim TextLines() As String = g_RouterData.ToArray
                        Err.Clear()
                        System.IO.File.WriteAllLines(g_ConfigPass, TextLines, g_enc)
                        If Err.Number <> 0 Then
                            MsgBox(Err.Description, MsgBoxStyle.Critical, g_WindTitle)
                            e.Cancel = True
                            Return True
                        End If

                        '現在のConigData記録の保持
                        g_StartUpRouterData.Clear()
                        For Cnt = 0 To g_RouterData.Count - 1
                            g_StartUpRouterData.Add(g_RouterData(Cnt))
                        Next
                        e.Cancel = False
                        Return False
                    ElseIf result = DialogResult.No Then
                        Return False
                    ElseIf result = DialogResult.Cancel Then
                        e.Cancel = True
                        Return True
                    Else
                        Exit Function
                    End If
                End If
            Next Memory_No

        End If

    End Function

    ''' <summary>
    ''' Same prompt as CloseDialog, but it compares the current rows with the config file as it is
    ''' on disk rather than with the in-memory snapshot, and sends nothing to the device. There is
    ''' no error trap here, so a failed read or write raises to the caller.
    ''' </summary>
    Public Function CloseDialogMain(ByVal e As System.Windows.Forms.FormClosingEventArgs) As Boolean
        '初期データとConfig設定値を比べて、異なる場合、保存メッセージ表示

        '現在のConfigFileの記録の保持

        ' No file yet, as before the first save, counts as no units.
        Dim Config_File_Data() As String = {}
        If System.IO.File.Exists(g_ConfigPass) Then Config_File_Data = System.IO.File.ReadAllLines(g_ConfigPass, g_enc)
        Dim StartUpRouterData As New List(Of String)
        StartUpRouterData.AddRange(Config_File_Data)

        ' As in CloseDialog, the count is checked before indexing row by row.
        If StartUpRouterData.Count <> g_RouterData.Count Then
            Dim result As DialogResult

            result = MessageBox.Show("Will you Save Config Data ?", g_WindTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then

                '上書き保存実行
                Dim TextLines() As String = g_RouterData.ToArray
                ' The snapshot is not updated here, because the next comparison reads the file
                ' again.
                System.IO.File.WriteAllLines(g_ConfigPass, TextLines, g_enc)

                e.Cancel = False
                Return False
            ElseIf result = DialogResult.No Then
                e.Cancel = False
                Return False
            ElseIf result = DialogResult.Cancel Then
                e.Cancel = True
                Return True
            Else
                Exit Function
            End If
        Else
            For Memory_No = 0 To g_RouterData.Count - 1

                If StartUpRouterData(Memory_No) <> g_RouterData(Memory_No) Then

                    Dim result As DialogResult

                    result = MessageBox.Show("Will you Save Config Data ?", g_WindTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If result = DialogResult.Yes Then

                        Dim TextLines() As String = g_RouterData.ToArray
                        System.IO.File.WriteAllLines(g_ConfigPass, TextLines, g_enc)

                        e.Cancel = False
                        Return False
                    ElseIf result = DialogResult.No Then
                        e.Cancel = False
                        Return False
                    ElseIf result = DialogResult.Cancel Then
                        e.Cancel = True
                        Return True
                    Else
                        Exit Function
                    End If
                End If
            Next Memory_No

        End If

    End Function

    ''' <summary>
    ''' Asks to save the collected data when the grid's row count minus one differs from
    ''' g_ReadDataCnt. It saves through the main form's SaveCsv and returns True only when the
    ''' window must stay open. When the counts match, it returns False without asking.
    ''' </summary>
    Public Function CloseDialogDataMain(ByVal e As System.Windows.Forms.FormClosingEventArgs) As Boolean

        'ファイルのセーブ確認メッセージもし、Save Fileボタンが押されていない場合
        If WinCT_For_Wireless.DataGridView2.Rows.Count - 1 <> g_ReadDataCnt Then
            Dim result As DialogResult

            result = MessageBox.Show("Will you save this Data ?", g_WindTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then

                Dim DS As New SaveFileDialog

                ' The save dialog is prefilled with the name already shown on the form.
                DS.FileName = WinCT_For_Wireless.FileName.Text
                DS.Filter = "CSV File(*.csv)|*.csv|Text File(*.txt)|*.txt"

                If DS.ShowDialog() = DialogResult.OK Then
                    Call WinCT_For_Wireless.SaveCsv(DS.FileName)
                    ' Only the file name, without its folder, is written back to the form.
                    WinCT_For_Wireless.FileName.Text = System.IO.Path.GetFileName(DS.FileName)
                Else
                    ' A dismissed save dialog keeps the window open with the data unsaved.
                    e.Cancel = True
                    Return True
                End If
                ' After a save, the function returns without setting e.Cancel, so the caller's
                ' current value stands.
                Return False

            ElseIf result = DialogResult.No Then
                e.Cancel = False
                Return False


            ElseIf result = DialogResult.Cancel Then
                e.Cancel = True
                Return True

            End If
        End If

    End Function

End Module
