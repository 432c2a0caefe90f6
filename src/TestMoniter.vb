''' <summary>
''' Shows one row for each device flagged for display in the main window's list, with a status mark
''' and the latest weight, and blanks rows that stop getting updates. Loading builds the rows from
''' g_DGV1ListData and stores each row's ShortAddress in ListUpShortAddress at the same index. It
''' then sizes the form and starts ClearTimer. In Test mode it also sends a command through the main
''' form. TestDGV1UpDate receives text plus an address, finds the row through that index, resets the
''' row's tick count and writes the parsed fields.
''' </summary>
Public Class TestMoniter
#Region "定数宣言"

#End Region

#Region "変数定義"
    ''' <summary>
    ''' Entry i holds the ShortAddress of grid row i. Slots past the last row stay Nothing.
    ''' </summary>
    Private ListUpShortAddress(100) As String
    ''' <summary>
    ''' Counts the ClearTimer ticks since row i was last updated. TestDGV1UpDate sets it back to 0.
    ''' </summary>
    Private m_ClearTimeCnt(100) As Integer
#End Region

#Region "イベント"
    Private Sub TestMoniter_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Transmission is stopped only outside data collection, so collection keeps running after
        ' this form closes.
        If Not g_DataCollection Then
            g_Send_Start = False
            WinCT_For_Wireless.Tx_IntervalTimer.Stop()
        End If
        If WinCT_For_Wireless.Test_Btn.Text = "Test" Then
            WinCT_For_Wireless.Command_Btn.Enabled = False
        End If
        ClearTimer.Stop()
    End Sub
    Private Sub TestMoniter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DoubleBuffer(DataGridView1, True) 'ダブルバッファ処理をON(チラツキ防止)

        'DGV1初期化
        Call DGV1Init()

        'テストかモニターか
        Select Case WinCT_For_Wireless.Test_Btn.Text
            Case "Test"
                ' The ALL check box decides which send method is used. Monitor mode sends nothing.
                If WinCT_For_Wireless.ALL_CheckBox.CheckState = CheckState.Checked Then
                    WinCT_For_Wireless.CommandSend()
                Else
                    WinCT_For_Wireless.CommandTestSend()
                End If
            Case "Monitor"
        End Select
    End Sub
    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        ' Dropping the Focus part keeps the focus rectangle from being drawn on the current row.
        e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus
    End Sub
    Private Sub TestMoniter_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Call TestMoniterResizeEnd()
    End Sub
    Private Sub ClearTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearTimer.Tick
        For i = 0 To DataGridView1.RowCount - 1
            ' A row reaches 5 after five ticks with no update. The sixth tick blanks its status
            ' and weight and restarts the count.
            If m_ClearTimeCnt(i) >= 5 Then
                DataGridView1(1, i).Value = ""
                DataGridView1(2, i).Value = ""
                m_ClearTimeCnt(i) = 0
            Else
                m_ClearTimeCnt(i) = m_ClearTimeCnt(i) + 1
            End If
        Next
    End Sub
#End Region

#Region "関数"
    Private Sub DGV1Init()
        Dim DGV1YScale
        Dim DGV1Start As Integer
        Dim i As Integer
        Dim j As Integer

        Me.DataGridView1.ColumnHeadersVisible = False '列ヘッダの非表示
        Me.DataGridView1.RowHeadersVisible = False '行ヘッダの非表示

        DGV1Start = 0
        j = 0

        ' Walks the main grid's row count and reads g_DGV1ListData at the same index. Only entries
        ' with DGV1有無 = 1 become rows, and j keeps ListUpShortAddress aligned with the new rows.
        For i = DGV1Start To WinCT_For_Wireless.DataGridView1.RowCount - 1
            If g_DGV1ListData(i).DGV1有無 = 1 Then
                Me.DataGridView1.Rows.Add(g_DGV1ListData(i).名前)
                ListUpShortAddress(j) = g_DGV1ListData(i).ShortAddress
                j = j + 1
            End If
        Next i
        If g_DataCollection = False Then
            Text = "Test"
        Else
            Text = "Monitor"
        End If

        ' 50 px per row plus 34. For example, 3 rows give 184. 20 rows would give 1034, which is
        ' capped to 1000.
        DGV1YScale = j * 50 + 34
        If DGV1YScale > 1000 Then
            DGV1YScale = 1000
        End If

        Me.Size = New System.Drawing.Size(590, DGV1YScale) 'フォームサイズ

        ' Runs after the size is set so that row heights and fonts follow the new height.
        TestMoniterResizeEnd()

        Me.DataGridView1.AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.AllCells)
        Me.DataGridView1.AdvancedCellBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.Single
        Me.DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        ClearTimer.Start()
    End Sub
    Private Sub TestMoniterResizeEnd()
        Dim RowHeight, RxFontHeight, RxFontHeightName, RxFontHeightHedder As Integer

        ' Splits the height left after 34 px evenly across the rows, rounded to Integer. For
        ' example, 184 gives 150 / 3 = 50, so each row is 49.
        RowHeight = (Me.Size.Height - 34) / DataGridView1.RowCount 'RowCount'現在の行数
        For i = 0 To DataGridView1.RowCount - 1
            Me.DataGridView1.Rows(i).Height = RowHeight - 1
        Next i

        ' The weight font is 11/20 of the row height, capped at 70, and the other columns use half
        ' of that. With 50, 27.5 rounds to 28 and the name font is 14.
        RxFontHeight = RowHeight * 11 / 20
        If RxFontHeight > 70 Then
            RxFontHeight = 70
        End If
        RxFontHeightName = RxFontHeight / 2
        RxFontHeightHedder = RxFontHeight / 2

        ' Keeps every font size at least 1, because Font does not accept a size of zero.
        If RxFontHeightName < 1 Then RxFontHeightName = 1
        If RxFontHeightHedder < 1 Then RxFontHeightHedder = 1
        If RxFontHeight < 1 Then RxFontHeight = 1

        Me.DataGridView1.Columns(0).DefaultCellStyle.Font = New System.Drawing.Font("System", RxFontHeightName, FontStyle.Regular)
        Me.DataGridView1.Columns(1).DefaultCellStyle.Font = New System.Drawing.Font("Courier New", RxFontHeightHedder, FontStyle.Bold)
        Me.DataGridView1.Columns(2).DefaultCellStyle.Font = New System.Drawing.Font("Courier New", RxFontHeight, FontStyle.Bold)
    End Sub
    Public Sub TestDGV1UpDate(ByVal Weight As String, ByVal ShortAddress As String)
        Dim HedderItem As String = ""
        Dim WeightItem As String = ""
        Dim WeightSend As String
        Dim DataGridView1Index As Integer

        ' If the address is not listed, IndexOf returns -1 and the message is ignored.
        DataGridView1Index = Array.IndexOf(ListUpShortAddress, ShortAddress)
        WeightSend = Weight
        ' Expects a two-letter header, one separator, then the value from position 4.
        HedderItem = Mid(WeightSend, 1, 2)
        WeightItem = Mid(WeightSend, 4, 9)

        If DataGridView1Index <> -1 Then
            m_ClearTimeCnt(DataGridView1Index) = 0

            Select Case HedderItem
                ' ST, QT and WT set the status mark, while US clears it. Both then strip the
                ' header and separator. For example, "ST,+001.50" becomes "+001.50" before ZeroS.
                Case "ST", "QT", "WT"
                    DataGridView1(1, DataGridView1Index).Value = "○"
                    WeightSend = CRight(WeightSend, (Len(WeightSend) - 3))
                    WeightSend = ZeroS(WeightSend)
                    DataGridView1(2, DataGridView1Index).Value = WeightSend
                Case "US"
                    DataGridView1(1, DataGridView1Index).Value = ""
                    WeightSend = CRight(WeightSend, (Len(WeightSend) - 3))
                    WeightSend = ZeroS(WeightSend)
                    DataGridView1(2, DataGridView1Index).Value = WeightSend
                Case "OL"
                    DataGridView1(1, DataGridView1Index).Value = ""
                    ' Position 4 is the sign, so a negative overload shows "-E".
                    If Mid(WeightSend, 4, 1) = "-" Then
                        DataGridView1(2, DataGridView1Index).Value = "-E"
                    Else
                        DataGridView1(2, DataGridView1Index).Value = "E"
                    End If
                ' Any other header puts the whole received text in the weight column.
                Case Else
                    DataGridView1(1, DataGridView1Index).Value = ""
                    DataGridView1(2, DataGridView1Index).Value = WeightSend
            End Select

        End If

    End Sub
    ''' <summary>
    ''' For signed text, each leading zero that is followed by a digit becomes a space, and the sign
    ''' is placed after those spaces. "+" is shown as a space and "-" is kept. For example,
    ''' "+001.50" gives "   1.50", and "-000.5" gives "  -0.5", which keeps the width. Text without
    ''' a sign is returned unchanged.
    ''' </summary>
    Private Function ZeroS(ByVal T As String) As String
        Dim txt As String = ""
        Dim polar As String = ""
        Dim addStr As String
        Dim cS As String

        If CLeft(T, 1) = "+" Or CLeft(T, 1) = "-" Then
            If CLeft(T, 1) = "+" Then
                polar = " "
            ElseIf CLeft(T, 1) = "-" Then
                polar = CLeft(T, 1)
            End If
            T = CRight(T, (Len(T) - 1))
            addStr = " "
            While CLeft(T, 1) = "0"

                cS = Mid(T, 2, 1)

                Select Case cS
                    Case "0"
                    Case "1"
                    Case "2"
                    Case "3"
                    Case "4"
                    Case "5"
                    Case "6"
                    Case "7"
                    Case "8"
                    Case "9"

                    Case Else
                        Exit While
                End Select

                txt = txt & addStr
                T = CRight(T, (Len(T) - 1))
            End While
            Return txt & polar & T
        End If

        Return T
    End Function
    ''' <summary>
    ''' DoubleBuffered is not public on DataGridView, so it is set through reflection.
    ''' </summary>
    Private Sub DoubleBuffer(ByVal DB As DataGridView, ByVal setting As Boolean)
        'タイプ
        Dim tp As Type = DB.GetType()
        'プロパティ情報を取得する
        Dim pi As System.Reflection.PropertyInfo = _
            tp.GetProperty("DoubleBuffered", _
            System.Reflection.BindingFlags.Instance Or _
                System.Reflection.BindingFlags.NonPublic)
        'プロパティの値を設定する
        pi.SetValue(DB, setting, Nothing)
    End Sub

#End Region


End Class
