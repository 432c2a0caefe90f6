''' <summary>
''' Edits the settings of one entry in the shared g_DGV1ListData list and previews how an incoming
''' weight string is split into fields under those settings. Load picks the entry, either from
''' g_PropertyNo or from the selected row of the Config grid, and copies its fields into the
''' controls; OK copies them back, refreshes the Config row when that form is visible and rebuilds
''' the WinCT_For_Wireless grid. Separate is the entry point for new data: it stores the latest
''' weight, RSSI and timestamp, then walks the string one character at a time and writes each field
''' into row 1 of DataGridView1 through Sepa. Changing a format check box or the period radio calls
''' Separate with an empty weight, which redraws the stored sample under the new settings.
''' </summary>
Public Class ConfigProperty

    '行数の記憶用変数
    Private m_SelectRow As Integer
    ''' <summary>
    ''' Last non-empty weight string passed to Separate. Redraws triggered by the check boxes and
    ''' radios parse this value again.
    ''' </summary>
    Private m_MemoryWeight As String = ""
    ''' <summary>
    ''' Date of the last received weight as "yyyy-MM-dd". While empty, Separate called with an empty
    ''' weight exits at once, so this also marks whether any sample has been received.
    ''' </summary>
    Private m_NowDate As String = ""
    ''' <summary>
    ''' Time of the last received weight as "HH:mm:ss". It is shown only when Time_Check is checked.
    ''' </summary>
    Private m_NowTime As String = ""
    ''' <summary>
    ''' RSSI that arrived with the last weight. It is shown again on every redraw.
    ''' </summary>
    Private m_RSSI As String = ""

    ''' <summary>
    ''' The eight format check boxes. Each one's CheckStateChanged event is wired to
    ''' CheckBoxs_Change, which redraws the preview.
    ''' </summary>
    Private CheckBoxs() As CheckBox

    Private Sub ConfigProperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim R As DataGridViewRow
        Dim i As Integer
        Dim k As Integer
        Dim Column_count As Integer

        '常に前回データを手動で消去する
        Me.m_MemoryWeight = ""
        Me.m_RSSI = ""
        ' The date must be cleared before the radios are set below. Period_Radio's CheckedChanged
        ' handler then calls Separate, which returns at once because no sample is stored yet.
        Me.m_NowDate = ""

        If Not g_Short_AddressDisp Then
            Label5.Visible = False
            Short_Adress_Label.Visible = False
        End If

        ' Removing index 0 once for each existing column empties the preview grid, so Separate
        ' later rebuilds it from scratch.
        If Me.DataGridView1.Columns.Count > 0 Then
            Column_count = Me.DataGridView1.Columns.Count
            For i = 0 To Column_count - 1
                Me.DataGridView1.Columns.RemoveAt(0)
            Next
        End If

        ' The test button is enabled here only when g_NetWork_On is True; otherwise it keeps its
        ' designer state.
        If g_NetWork_On = True Then
            Test_Btn.Enabled = True
        End If

        Select Case g_呼び出し元
            Case "WinCT_For_Wireless"
                ' m_SelectRow is one above the list index, matching the Config grid's row
                ' numbering. For example, g_PropertyNo 0 gives m_SelectRow 1 and record 0.
                m_SelectRow = g_PropertyNo + 1
            Case Else

                ' If several rows are selected, the one enumerated last wins.
                For Each R In Config.DataGridView1.SelectedRows
                    m_SelectRow = R.Index
                Next
        End Select

        Dim SelectNo As Integer
        ' g_DGV1ListData is zero-based and one below the grid row, so row 3 maps to record 2.
        SelectNo = m_SelectRow - 1

        PAN_ID_Label.Text = g_DGV1ListData(SelectNo).PAN_ID
        Mac_Adress_Label.Text = g_DGV1ListData(SelectNo).MAC_Address
        Short_Adress_Label.Text = g_DGV1ListData(SelectNo).ShortAddress
        g_ConfigAddress = g_DGV1ListData(SelectNo).ShortAddress
        ' RSSI stays blank until Separate receives a weight.
        RSSI_Label.Text = ""

        Frequency_Label.Text = g_DGV1ListData(SelectNo).Freqeency
        Unit_Check.CheckState = g_DGV1ListData(SelectNo).Unit有無
        Comma_Check.CheckState = g_DGV1ListData(SelectNo).Comma有無
        Space_Check.CheckState = g_DGV1ListData(SelectNo).Space有無
        Tab_Check.CheckState = g_DGV1ListData(SelectNo).Tab有無
        Set1_Check.CheckState = g_DGV1ListData(SelectNo).Set1有無
        Set2_Check.CheckState = g_DGV1ListData(SelectNo).Set2有無

        ' Desimal_Point 1 means the comma mark (Comma_Radio); any other value means the period.
        If g_DGV1ListData(SelectNo).Desimal_Point = 1 Then
            Comma_Radio.Checked = True
            Period_Radio.Checked = False
        Else
            Comma_Radio.Checked = False
            Period_Radio.Checked = True
        End If

        Date_Check.CheckState = g_DGV1ListData(SelectNo).Date有無
        Time_Check.CheckState = g_DGV1ListData(SelectNo).Time有無

        Connection_Name_Txt.Text = g_DGV1ListData(SelectNo).名前
        Command_Txt.Text = g_DGV1ListData(SelectNo).Command

        ' InterVal 1 means interval sending is on; any other value leaves the radio unchecked.
        If g_DGV1ListData(SelectNo).InterVal = 1 Then
            Interval_Radio.Checked = True

        Else
            Interval_Radio.Checked = False
        End If

        Interval_Txt.Text = g_DGV1ListData(SelectNo).InterValSec

        Set1_Txt.Text = g_DGV1ListData(SelectNo).Set1Txt
        Set2_Txt.Text = g_DGV1ListData(SelectNo).Set2Txt

        ' The handlers are attached only after all CheckState values above are loaded, so loading
        ' the record does not trigger a redraw.
        ReDim CheckBoxs(7)
        '変更したいCheckBoxを配置した順に登録する
        CheckBoxs(0) = Unit_Check
        CheckBoxs(1) = Comma_Check
        CheckBoxs(2) = Space_Check
        CheckBoxs(3) = Tab_Check
        CheckBoxs(4) = Set1_Check
        CheckBoxs(5) = Set2_Check
        CheckBoxs(6) = Date_Check
        CheckBoxs(7) = Time_Check
        'すべてのCheckBoxに
        'CheckStateChangedイベントハンドラ(CheckBoxs_Change)を登録する
        For k = 0 To CheckBoxs.Length - 1
            AddHandler CheckBoxs(k).CheckStateChanged, _
                 AddressOf CheckBoxs_Change
        Next k

    End Sub

    Private Sub Connection_Name_Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Connection_Name_Txt.KeyPress

        '規力制御 ,を制御する
        If e.KeyChar = ","c Then
            ' Marking the key handled stops a comma from being typed into the connection name.
            e.Handled = True
        End If

    End Sub

    Private Sub Interval_Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Interval_Txt.KeyPress

        '規力制御 数字のみの制御
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then

            ' Only the digits 0–9 and backspace reach the text box; every other typed key is
            ' dropped.
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Clearing the date makes any later Separate call with an empty weight return without drawing.
    ''' </summary>
    Private Sub Canncel_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Canncel_Btn.Click
        Me.m_NowDate = ""
        Me.Close()

    End Sub

    Private Sub OK_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Btn.Click
        Dim r As Integer

        Dim SelectNo As Integer
        SelectNo = m_SelectRow - 1
        ' HeadData(8) has nine slots, 0 to 8, which Config.MakeRowData fills.
        Dim HeadData(8) As String

        g_DGV1ListData(SelectNo).名前 = Connection_Name_Txt.Text
        g_DGV1ListData(SelectNo).Command = Command_Txt.Text

        g_DGV1ListData(SelectNo).Unit有無 = Unit_Check.CheckState
        g_DGV1ListData(SelectNo).Comma有無 = Comma_Check.CheckState
        g_DGV1ListData(SelectNo).Space有無 = Space_Check.CheckState
        g_DGV1ListData(SelectNo).Tab有無 = Tab_Check.CheckState
        g_DGV1ListData(SelectNo).Set1有無 = Set1_Check.CheckState
        g_DGV1ListData(SelectNo).Set2有無 = Set2_Check.CheckState

        ' Reverses the Load mapping: anything other than Period_Radio stores 1, meaning comma.
        If Period_Radio.Checked = False Then
            g_DGV1ListData(SelectNo).Desimal_Point = 1
        Else
            g_DGV1ListData(SelectNo).Desimal_Point = 0
        End If

        g_DGV1ListData(SelectNo).Date有無 = Date_Check.CheckState
        g_DGV1ListData(SelectNo).Time有無 = Time_Check.CheckState

        g_DGV1ListData(SelectNo).Set1Txt = Set1_Txt.Text
        g_DGV1ListData(SelectNo).Set2Txt = Set2_Txt.Text

        ' This sets InterVal only to 1. Unchecking is written to the record directly by
        ' Interval_Radio_Click.
        If Interval_Radio.Checked = True Then
            g_DGV1ListData(SelectNo).InterVal = 1
        End If

        g_DGV1ListData(SelectNo).InterValSec = Interval_Txt.Text

        ' Clears all nine slots so no value is left over from an earlier call.
        Array.Clear(HeadData, 0, 9)

        ' The Config grid is updated only while that form is visible; the record itself is saved
        ' in every case.
        If Config.Visible = True Then
            Config.MakeRowData(g_DGV1ListData(SelectNo), HeadData)

            Config.DataGridView1(1, m_SelectRow).Value = g_DGV1ListData(SelectNo).名前
            Config.DataGridView1(2, m_SelectRow).Value = g_DGV1ListData(SelectNo).MAC_Address
            Config.DataGridView1(3, m_SelectRow).Value = g_DGV1ListData(SelectNo).Command
            ' Column 4 shows HeadData slots 3 to 8 joined with single spaces.
            Config.DataGridView1(4, m_SelectRow).Value = HeadData(3) & " " & HeadData(4) & " " & HeadData(5) & " " & HeadData(6) & " " & HeadData(7) & " " & HeadData(8)

        End If

        ' Runs after the record has been updated and before the main grid is rebuilt.
        MemoryInfoTog_Router()

        Dim SelRow As Integer
        SelRow = 0

        ' Remembers the first selected row of the main grid. If none is selected, SelRow stays 0.
        For r = 0 To WinCT_For_Wireless.DataGridView1.Rows.Count - 1
            If WinCT_For_Wireless.DataGridView1.Rows(r).Selected = True Then
                SelRow = r
                Exit For
            End If

        Next

        ' The grid is emptied and refilled by DataGridViewSet. The reselect afterwards expects the
        ' rebuilt grid to have at least SelRow + 1 rows.
        WinCT_For_Wireless.DataGridView1.Rows.Clear()

        Call WinCT_For_Wireless.DataGridViewSet()

        WinCT_For_Wireless.DataGridView1.Rows(SelRow).Selected = True
        Me.Close()

    End Sub

    Private Sub Test_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test_Btn.Click

        ' Any error raised while writing to the port or console is ignored and execution
        ' continues.
        On Error Resume Next

        ' Sends the command text as typed, not the saved value, with its length padded to at least
        ' two digits. For example, "ABCDE" becomes "… 05 ABCDE" and a 123-character command gives
        ' "123".
        g_RS232C.WriteLine("ATTXDATAU 0 0 " + g_DGV1ListData(m_SelectRow - 1).ShortAddress + " " + Command_Txt.Text.Length.ToString("00") + " " + Command_Txt.Text)

        Console.WriteLine("ATTXDATAU 0 0 " + g_DGV1ListData(m_SelectRow - 1).ShortAddress + " " + Command_Txt.Text.Length.ToString("00") + " " + Command_Txt.Text)

    End Sub

    ''' <summary>
    ''' A non-empty Weight becomes the new stored sample; an empty Weight redraws the stored one.
    ''' Fields go to row 1 of DataGridView1 starting at column 1, with the connection name in row 0.
    ''' Worked example: with Unit_Check on, the period radio set and no Set1 or Set2 split,
    ''' "+0012.5kg" yields "+0012.5" and "kg".
    ''' </summary>
    Public Sub Separate(ByVal Weight As String, ByVal RSSI As String)

        Dim NowDate As Date
        Dim Tmp_Text As String = ""
        Dim j As Integer

        Dim Decimal_Flag As Boolean

        Dim WeightSTX As String

        ' j is the next column to fill. Column 0 is left empty and grey.
        j = 1
        WeightSTX = ""
        Decimal_Flag = False

        NowDate = DateTime.Now

        ' One timestamp is taken per received weight, so redraws keep showing the time the data
        ' arrived.
        If Weight <> "" Then

            WeightSTX = Weight

            Me.m_NowDate = NowDate.ToString("yyyy-MM-dd")
            Me.m_NowTime = NowDate.ToString("HH:mm:ss")
            Me.m_MemoryWeight = Weight
            Me.m_RSSI = RSSI
            Me.RSSI_Label.Text = Me.m_RSSI

        Else
            ' Nothing has been received yet, so there is nothing to redraw.
            If Me.m_NowDate = "" Then
                Exit Sub

            End If
            WeightSTX = Me.m_MemoryWeight
            Me.RSSI_Label.Text = Me.m_RSSI

        End If

        Dim Column_count As Integer
        Dim i As Integer
        If Me.DataGridView1.Columns.Count > 0 Then
            Column_count = Me.DataGridView1.Columns.Count
            For i = 0 To Column_count - 1
                Me.DataGridView1.Columns.RemoveAt(0)
            Next
        End If

        ' Starts with two columns and two rows: row 0 holds the grey header with the name, and row
        ' 1 holds the fields that Sepa fills.
        With DataGridView1
            .Columns.Add("", "")
            .Columns.Add("", "")
            .Rows.Add(2)
            .Rows(0).DefaultCellStyle.BackColor = SystemColors.Control
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
        End With

        DataGridView1.Item(1, 0).Value = Connection_Name_Txt.Text

        ' When checked, the date comes before the time and both come before the parsed fields.
        If Me.Date_Check.CheckState = CheckState.Checked Then
            Sepa(j, Me.m_NowDate)
        End If

        If Me.Time_Check.CheckState = CheckState.Checked Then
            Sepa(j, Me.m_NowTime)
        End If

        '項目ごとの画面転送
        Do While Len(WeightSTX)
            ' Decimal_Flag is True after a digit or sign. The Unit_Check branch uses it to split a
            ' number from the text that follows it.
            Select Case CLeft(WeightSTX, 1)
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "+", "-"
                    Decimal_Flag = True
                    Select Case CLeft(WeightSTX, 1)
                        ' Matches only when the character equals the whole Set1_Txt text, so a
                        ' multi-character entry never splits.
                        Case Set1_Txt.Text

                            If Set1_Check.CheckState = CheckState.Checked Then
                                Sepa(j, Tmp_Text)
                                Tmp_Text = ""

                            Else
                                Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)
                            End If

                        ' Set2_Txt follows the same rule as Set1_Txt.
                        Case Set2_Txt.Text

                            If Set2_Check.CheckState = CheckState.Checked Then
                                Sepa(j, Tmp_Text)
                                Tmp_Text = ""

                            Else
                                Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)

                            End If

                        Case Else
                            Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)

                    End Select

                    '小数点
                Case "."
                    '指定分離文字か判定

                    If Set1_Check.CheckState = CheckState.Checked And Set1_Txt.Text = "." Or Set2_Check.CheckState = CheckState.Checked And Set2_Txt.Text = "." Then
                        'データ保存
                        Sepa(j, Tmp_Text)
                        ' A period that is a checked Set1 or Set2 character ends the field and is
                        ' dropped.
                        Tmp_Text = ""
                    Else
                        ' Otherwise the period is kept as a decimal mark, written as "," when
                        ' Comma_Radio is chosen.
                        If Comma_Radio.Checked = True Then
                            Tmp_Text = Tmp_Text & ","
                        Else
                            Tmp_Text = Tmp_Text & "."
                        End If
                    End If
                    Decimal_Flag = False

                    'Comma
                Case ","

                    ' The comma is a separator when Comma_Check is on or when it is a checked Set1
                    ' or Set2 character.
                    If Comma_Check.CheckState = CheckState.Checked Or (Set1_Check.CheckState = CheckState.Checked And Set1_Txt.Text = ",") Or (Set2_Check.CheckState = CheckState.Checked And Set2_Txt.Text = ",") Then

                        ' With the period radio set, a comma between two digits is kept as a
                        ' thousands mark: "1,234" stays one field. An empty Tmp_Text fails this
                        ' test, so a leading comma splits.
                        If Period_Radio.Checked = True And "0" <= CRight(Tmp_Text, 1) And CRight(Tmp_Text, 1) <= "9" And "0" <= Mid(WeightSTX, 2, 1) And Mid(WeightSTX, 2, 1) <= "9" Then
                            Tmp_Text = Tmp_Text & CLeft(WeightSTX, 1)
                        Else
                            ' The separating comma itself is not shown.
                            Sepa(j, Tmp_Text)
                            Tmp_Text = ""

                        End If
                    Else
                        '表示
                        Tmp_Text = Tmp_Text & CLeft(WeightSTX, 1)

                    End If
                    Decimal_Flag = False

                ' Characters 0 to 31 but the tab, which is a separator, are shown as two hex
                ' digits in angle brackets: 13 becomes "<0D>", from Hex(&H100 + 13) = "10D".
                Case Chr(0) To Chr(8), Chr(10) To Chr(31)
                    ' CLeft takes the current character and Asc gives its code.
                    Tmp_Text = Tmp_Text + "<" & CRight(Hex(&H100 + Asc(CLeft(WeightSTX, 1))), 2) & ">"

                    'その他文字[単位]は[Set1,Set2]無し
                Case Else
                    '単位処理

                    If Unit_Check.CheckState = CheckState.Checked Then
                        ' With Unit_Check on, a non-digit right after a number closes the number
                        ' field and starts a new field with this character. This path skips the
                        ' Set, space and tab tests for that character.
                        If Decimal_Flag = True Then
                            Sepa(j, Tmp_Text)

                            Tmp_Text = CLeft(WeightSTX, 1)
                        Else
                            ' From here on, Unit_Check mode handles characters like the plain
                            ' branch further down.
                            Select Case CLeft(WeightSTX, 1)
                                Case Set1_Txt.Text
                                    If Set1_Check.CheckState = CheckState.Checked Then
                                        Sepa(j, Tmp_Text)
                                        Tmp_Text = ""

                                    Else
                                        Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)
                                    End If

                                Case Set2_Txt.Text
                                    If Set2_Check.CheckState = CheckState.Checked Then
                                        Sepa(j, Tmp_Text)
                                        Tmp_Text = ""
                                    Else
                                        Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)
                                    End If

                                    'Space
                                Case " "
                                    'スペース指定チェック
                                    If Space_Check.CheckState = CheckState.Checked Or (Set1_Check.CheckState = CheckState.Checked And Set1_Txt.Text = " ") Or (Set2_Check.CheckState = CheckState.Checked And Set2_Txt.Text = " ") Then
                                        ' A run of separator spaces ends the field only once, at
                                        ' its last space. For example, "12  kg" gives "12" and
                                        ' "kg" with no empty field between them.
                                        If Mid(WeightSTX, 2, 1) <> " " Then
                                            Sepa(j, Tmp_Text)
                                            Tmp_Text = ""
                                        End If
                                        Decimal_Flag = False
                                    Else
                                        '表示
                                        Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)
                                    End If

                                ' Tab is excluded from the control-character case above, so it can
                                ' be used as a separator here.
                                Case Chr(9)

                                    'タブ指定チェック
                                    If Tab_Check.CheckState = CheckState.Checked Then
                                        Sepa(j, Tmp_Text)
                                        Tmp_Text = ""

                                    Else
                                        Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)
                                    End If

                                    Decimal_Flag = False

                                Case Else
                                    Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)

                            End Select

                        End If
                        ' Any character that is not a digit or sign clears the flag in Unit_Check
                        ' mode, so only the first non-digit after a number splits it off.
                        Decimal_Flag = False

                    Else

                        ' With Unit_Check off, letters never force a split; only Set, space and
                        ' tab separators do.
                        Select Case CLeft(WeightSTX, 1)
                            Case Set1_Txt.Text
                                If Set1_Check.CheckState = CheckState.Checked Then
                                    Sepa(j, Tmp_Text)
                                    Tmp_Text = ""

                                Else
                                    Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)
                                End If

                            Case Set2_Txt.Text
                                If Set2_Check.CheckState = CheckState.Checked Then
                                    Sepa(j, Tmp_Text)
                                    Tmp_Text = ""

                                Else
                                    Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)

                                End If

                                'Space
                            Case " "

                                'スペース指定チェック
                                If Space_Check.CheckState = CheckState.Checked Or (Set1_Check.CheckState = CheckState.Checked And Set1_Txt.Text = " ") Or (Set2_Check.CheckState = CheckState.Checked And Set2_Txt.Text = " ") Then
                                    ' Same rule for space runs as in the Unit_Check branch: only
                                    ' the last space of a run splits.
                                    If Mid(WeightSTX, 2, 1) <> " " Then
                                        Sepa(j, Tmp_Text)

                                        Tmp_Text = ""
                                    End If
                                    Decimal_Flag = False
                                Else
                                    '表示
                                    Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)
                                End If

                            ' A tab is dropped when it separates and kept as raw text otherwise.
                            Case Chr(9)

                                'タブ指定チェック
                                If Tab_Check.CheckState = CheckState.Checked Then
                                    Sepa(j, Tmp_Text)
                                    Tmp_Text = ""
                                Else
                                    Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)
                                End If
                                Decimal_Flag = False
                            Case Else
                                Tmp_Text = Tmp_Text + CLeft(WeightSTX, 1)

                        End Select

                    End If

            End Select
            ' Keeps the remaining Len − 1 characters, so each pass uses up one leading character
            ' until the string is empty.
            WeightSTX = CRight(WeightSTX, Len(WeightSTX) - 1)

        Loop
        ' Flushes the last field. This always adds one more column, even when Tmp_Text is empty.
        Sepa(j, Tmp_Text)

    End Sub

    ''' <summary>
    ''' Writes T into row 1 at column j and advances j by reference. When j reaches the column
    ''' count, one column is added first: with two columns and j = 2, column 2 is created.
    ''' </summary>
    Private Sub Sepa(ByRef j As Integer, ByVal T As String)

        '   [j]桁目のデータ設定
        If j >= DataGridView1.Columns.Count Then
            DataGridView1.Columns.Add("", "")
        End If
        DataGridView1.Item(j, 1).Value = T
        j = j + 1

    End Sub

    Private Sub DataGridView1_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint

        ' Removes the focus rectangle from the painted parts of every row.
        e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus

    End Sub

    Private Sub CheckBoxs_Change(ByVal sender As Object, ByVal e As System.EventArgs)

        ' An empty weight makes Separate redraw the stored sample under the new check box
        ' settings.
        Separate("", m_RSSI)

    End Sub

    Private Sub Period_Radio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Period_Radio.CheckedChanged
        ' Fires on both checking and unchecking, so either change of the decimal choice redraws
        ' the preview.
        Separate("", m_RSSI)

    End Sub

    ''' <summary>
    ''' Makes the radio act as a toggle and writes InterVal to the shared record right away: 0 when
    ''' it ends unchecked, 1 when checked. Cancel does not restore the old value.
    ''' </summary>
    Private Sub Interval_Radio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Interval_Radio.Click

        If Interval_Radio.Checked = True Then
            g_DGV1ListData(m_SelectRow - 1).InterVal = 0
            Interval_Radio.Checked = False
        Else
            g_DGV1ListData(m_SelectRow - 1).InterVal = 1
            Interval_Radio.Checked = True
        End If

    End Sub

    Private Sub ConfigProperty_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Focusing and selecting the name lets the user replace it by typing straight away.
        Connection_Name_Txt.Focus()
        Connection_Name_Txt.SelectAll()

    End Sub

End Class
