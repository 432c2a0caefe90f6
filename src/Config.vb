''' <summary>
''' Lets the user view, delete, reorder and open the properties of the stored connection entries in
''' a grid whose row 0 is a frozen title row, so grid row N shows entry N-1 of g_RouterData and
''' g_DGV1ListData. Config_Load builds the title row, then fills one row per entry from
''' g_DGV1ListData through MakeRowData. Delete, Up and Down change g_RouterData, the 生存有無 flags and
''' this grid in step, then update the grid on WinCT_For_Wireless. Row selection and m_UpDownBtn
''' decide which buttons are enabled while rows are painted.
''' </summary>
Public Class Config

    ''' <summary>
    ''' Set on each activation: False when WinCT_For_Wireless.DataGridView2 has two or more columns,
    ''' which keeps Up and Down disabled in RowPrePaint.
    ''' </summary>
    Private m_UpDownBtn As Boolean

    Private Sub Config_Activated(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                Handles MyBase.Activated

        If WinCT_For_Wireless.DataGridView2.ColumnCount >= 2 Then
            m_UpDownBtn = False
        Else
            m_UpDownBtn = True
        End If

    End Sub

    Private Sub Config_Load(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles MyBase.Load

        ' The title row must exist before ConfigSet adds data rows, because ConfigSet writes entry
        ' i to grid row i + 1.
        Call Me.Config_Init()

        Call Me.ConfigSet()

        Me.DoubleBuffer(Me.DataGridView1, True)

        ' A count of 1 means only the title row is present, so there is nothing to delete, open or
        ' move.
        If Me.DataGridView1.Rows.Count = 1 Then
            Me.Delete_Btn.Enabled = False
            Me.Property_Btn.Enabled = False
            Me.Up_Btn.Enabled = False
            Me.Down_Btn.Enabled = False
        End If

        If TestMoniter.Visible = True Then
            TestMoniter.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Appends one entry to the end of the grid, numbered with the row count before the add; the
    ''' separator flags and both custom texts are joined with spaces into the fifth column.
    ''' </summary>
    Public Sub DGV1_EJOIN(ByVal AddData As Memory_Info)
        Dim DataString(8) As String

        ' 配列を０クリア
        Array.Clear(DataString, 0, DataString.Length)

        'データを取得
        Call MakeRowData(AddData, DataString)

        'データグリッドビューに挿入
        Me.DataGridView1.Rows.Add( _
            Me.DataGridView1.RowCount, _
            DataString(0), _
            DataString(1), _
            DataString(2), _
            DataString(3) & " " & _
            DataString(4) & " " & _
            DataString(5) & " " & _
            DataString(6) & " " & _
            DataString(7) & " " & _
            DataString(8))


        ' Two rows means at least one data row exists beside the title row.
        If Me.DataGridView1.Rows.Count >= 2 Then

            Me.Property_Btn.Enabled = True
            Me.Delete_Btn.Enabled = True

        End If

    End Sub

    '' '' ''---------------------------------------------------------------------------------------------------------------------------
    '' '' ''1.機能 OK_Btn_Click
    '' '' ''2.引数 ByVal sender As Object, ByVal e As System.EventArgs
    '' '' ''3.戻値 なし
    Private Sub OK_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Btn.Click
        Me.Close()

    End Sub

    Private Sub Config_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles MyBase.FormClosing

        Call CloseDialog(e)

    End Sub

    '' '' ''---------------------------------------------------------------------------------------------------------------------------
    '' '' ''1.機能 Delete_Btn_Click
    '' '' ''2.引数 ByVal sender As Object, ByVal e As System.EventArgs
    '' '' ''3.戻値 なし
    Private Sub Delete_Btn_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Delete_Btn.Click

        ' Errors are resumed rather than raised; the serial write below relies on this so its
        ' failure can be caught through Err.Number.
        On Error Resume Next

        Dim R As DataGridViewRow
        Dim Index As Integer
        Dim UnitName As String = ""
        Dim MacAddress As String = ""
        Dim List() As String
        Dim 結果 As System.Windows.Forms.DialogResult

        ' If several rows are selected, the last non-new row in the enumeration decides the entry
        ' that is deleted.
        For Each R In DataGridView1.SelectedRows()

            If R.IsNewRow = False Then
                '******* メモリに残っているゲーム機の情報を取得
                List = g_RouterData(R.Index - 1).Split(","c)
                List(3) = List(3).Replace("-", "")

                '削除するindexを入力 
                Index = R.Index

                'MACアドレスを取得
                UnitName = List(0)
                MacAddress = List(3)

            End If
        Next
        ' Without a selected data row there is nothing to delete.
        If Index = 0 Then Exit Sub

        '******* DataGridView1の該当する部分を削除
        結果 = MessageBox.Show("Will you Delete" & Chr(34) & UnitName & Chr(34) & "?", _
                                    g_WindTitle, _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1)

        ' On No nothing changes.
        If 結果 = Windows.Forms.DialogResult.Yes Then

            ' The unit stays listed when the module could not be told to let it leave.
            g_RS232C.WriteLine("ATLEAVE " & MacAddress)
            If Err.Number <> 0 Then
                MsgBox("SerialPort be Open or it doesn't exist ", MsgBoxStyle.Critical, "SerialPort Error")
                Exit Sub
            End If

            ' The same unit is removed three times: g_RouterData and the main form grid use
            ' zero-based entry positions, and this grid is offset by its title row.
            Call g_RouterData.RemoveAt(Index - 1)
            Call WinCT_For_Wireless.DataGridView1.Rows.RemoveAt(Index - 1)

            Call DataGridView1.Rows.RemoveAt(Index)

            Call g_RouterTog_DGV1ListData("All", 0)

            Dim i As Integer

            'フォーム１
            For i = 1 To DataGridView1.Rows.Count - 1
                DataGridView1.Item(0, i).Value = i

            Next

            'フォーム２
            For i = Index - 1 To g_RouterData.Count - 1
                g_DGV1ListData(i).生存有無 = g_DGV1ListData(i + 1).生存有無
            Next

        ElseIf 結果 = Windows.Forms.DialogResult.No Then

        End If

    End Sub

    '' '' ''---------------------------------------------------------------------------------------------------------------------------
    '' '' ''1.機能 DataGridView1_RowPrePaint
    '' '' ''2.引数 ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs
    '' '' ''3.戻値 なし
    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint

        ' Drops the focus rectangle from every painted row.
        e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus

        Dim R As DataGridViewRow

        For Each R In DataGridView1.SelectedRows()

            ' Button state follows the selected row each time a row is painted.
            If True = Me.m_UpDownBtn Then

                ' Row 0 is the title and row 1 is the first entry, so neither can move up.
                If R.Index <= 1 Then
                    Up_Btn.Enabled = False
                Else
                    Up_Btn.Enabled = True
                End If


                ' The last row has nothing below it to swap with, and the title row never moves.
                If R.Index = DataGridView1.Rows.Count - 1 Or R.Index = 0 Then        '下ボタン
                    Down_Btn.Enabled = False
                Else
                    Down_Btn.Enabled = True
                End If
            Else
                Up_Btn.Enabled = False        '上ボタン
                Down_Btn.Enabled = False        '下ボタン
            End If

            ' The title row has no entry to delete or open.
            If R.Index = 0 Then        '削除ボタン
                Delete_Btn.Enabled = False
                Property_Btn.Enabled = False        'プロパティボタン
            Else
                Delete_Btn.Enabled = True
                Property_Btn.Enabled = True                   'プロパティボタン
            End If

        Next

    End Sub

    '' '' ''---------------------------------------------------------------------------------------------------------------------------
    '' '' ''1.機能 Up_Btn_Click
    '' '' ''2.引数 ByVal sender As System.Object, ByVal e As System.EventArgs
    '' '' ''3.戻値 なし
    Private Sub Up_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up_Btn.Click

        Dim R As DataGridViewRow
        Dim RowNo As Integer
        Dim Flg As Boolean

        For Each R In DataGridView1.SelectedRows()
            ' Swaps entries R.Index - 2 and R.Index - 1. The entry is copied in front of its
            ' neighbour, and the original, now one slot later, is removed. With [a,b,c] and
            ' R.Index = 3: insert c at 1 gives [a,c,b,c]; removing index 3 gives [a,c,b].
            Call g_RouterData.Insert(R.Index - 2, g_RouterData(R.Index - 1))
            Call g_RouterData.RemoveAt(R.Index)

            ' Swaps the 生存有無 flags the same way so each flag stays with its entry.
            Flg = g_DGV1ListData(R.Index - 2).生存有無
            g_DGV1ListData(R.Index - 2).生存有無 = g_DGV1ListData(R.Index - 1).生存有無
            g_DGV1ListData(R.Index - 1).生存有無 = Flg

            ' Each of the two swapped rows is recoloured from the flag now at its entry position;
            ' a cleared flag draws the row dark gray.
            If g_DGV1ListData(R.Index - 2).生存有無 = True Then
                '描画色の変更
                DataGridView1.Rows(R.Index - 1).DefaultCellStyle.ForeColor = Color.Empty
            Else
                '描画色の変更
                DataGridView1.Rows(R.Index - 1).DefaultCellStyle.ForeColor = Color.DarkGray
            End If

            If g_DGV1ListData(R.Index - 1).生存有無 = True Then
                '描画色の変更
                DataGridView1.Rows(R.Index).DefaultCellStyle.ForeColor = Color.Empty
            Else
                '描画色の変更
                DataGridView1.Rows(R.Index).DefaultCellStyle.ForeColor = Color.DarkGray
            End If

            ' A temporary row at the end holds columns 1 to 4 during the swap and is removed
            ' afterwards; the No. column is not touched, so the numbering stays in order.
            DataGridView1.Rows.Add()

            RowNo = DataGridView1.RowCount - 1


            For i As Integer = 1 To 4

                DataGridView1(i, RowNo).Value = DataGridView1(i, R.Index).Value
                DataGridView1(i, R.Index).Value = DataGridView1(i, R.Index - 1).Value
                DataGridView1(i, R.Index - 1).Value = DataGridView1(i, RowNo).Value

            Next

            DataGridView1.Rows.RemoveAt(RowNo)


            ' Moves the current cell to the row's new position so the selection follows the moved
            ' entry.
            DataGridView1.CurrentCell = DataGridView1.Rows(R.Index - 1).Cells(0)

            Call g_RouterTog_DGV1ListData("All", 0)

        Next

        ' The main form's grid is rebuilt from the reordered data.
        Call WinCT_For_Wireless.DataGridView1.Rows.Clear()

        Call WinCT_For_Wireless.DataGridViewSet()


    End Sub

    '' '' ''---------------------------------------------------------------------------------------------------------------------------
    '' '' ''1.機能 Down_Btn_Click
    '' '' ''2.引数 ByVal sender As System.Object, ByVal e As System.EventArgs
    '' '' ''3.戻値 なし
    Private Sub Down_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Down_Btn.Click

        Dim R As DataGridViewRow
        Dim RowNo As Integer
        Dim Flg As Boolean

        For Each R In DataGridView1.SelectedRows()
            ' Swaps entries R.Index - 1 and R.Index, which are the selected row and the row below
            ' it. With [a,b,c] and R.Index = 1: insert b at 0 gives [b,a,b,c]; removing index 2
            ' gives [b,a,c].
            Call g_RouterData.Insert(R.Index - 1, g_RouterData(R.Index))
            Call g_RouterData.RemoveAt(R.Index + 1)

            Flg = g_DGV1ListData(R.Index).生存有無
            g_DGV1ListData(R.Index).生存有無 = g_DGV1ListData(R.Index - 1).生存有無
            g_DGV1ListData(R.Index - 1).生存有無 = Flg

            ' Row R.Index + 1 now shows entry R.Index, and row R.Index shows entry R.Index - 1, so
            ' each is coloured from that entry's flag.
            If g_DGV1ListData(R.Index).生存有無 = True Then
                '描画色の変更
                DataGridView1.Rows(R.Index + 1).DefaultCellStyle.ForeColor = Color.Empty
            Else
                '描画色の変更
                DataGridView1.Rows(R.Index + 1).DefaultCellStyle.ForeColor = Color.DarkGray
            End If

            If g_DGV1ListData(R.Index - 1).生存有無 = True Then
                '描画色の変更
                DataGridView1.Rows(R.Index).DefaultCellStyle.ForeColor = Color.Empty
            Else
                '描画色の変更
                DataGridView1.Rows(R.Index).DefaultCellStyle.ForeColor = Color.DarkGray
            End If

            ' The same temporary-row swap as in Up_Btn_Click, this time between the selected row
            ' and the row below it.
            DataGridView1.Rows.Add()

            RowNo = DataGridView1.RowCount - 1


            For i As Integer = 1 To 4

                DataGridView1(i, RowNo).Value = DataGridView1(i, R.Index).Value
                DataGridView1(i, R.Index).Value = DataGridView1(i, R.Index + 1).Value
                DataGridView1(i, R.Index + 1).Value = DataGridView1(i, RowNo).Value

            Next

            DataGridView1.Rows.RemoveAt(RowNo)


            ' The cursor follows the moved entry down one row.
            DataGridView1.CurrentCell = DataGridView1.Rows(R.Index + 1).Cells(0)

            Call g_RouterTog_DGV1ListData("All", 0)

        Next

        ' The main form's grid is rebuilt to match the new order.
        Call WinCT_For_Wireless.DataGridView1.Rows.Clear()

        Call WinCT_For_Wireless.DataGridViewSet()


    End Sub


    '' '' ''---------------------------------------------------------------------------------------------------------------------------
    '' '' ''1.機能 Property_Btn_Click
    '' '' ''2.引数 ByVal sender As System.Object, ByVal e As System.EventArgs
    '' '' ''3.戻値 なし
    Private Sub Property_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Property_Btn.Click

        '呼出元Formを記録
        g_呼び出し元 = "Config"

        ' g_呼び出し元 is recorded first so the dialog can tell this form opened it.
        ConfigProperty.ShowDialog()

    End Sub

    ' ''---------------------------------------------------------------------------------------------------------------------------
    '' ''1.機能 DoubleBuffer
    '' ''2.引数 
    '' ''           Db As Object  ダブルバッファ設定したいデータグリッドビューを指定
    '' ''           setting As Boolean  　Trueをバッファを有効にする
    '' ''3.戻値 なし
    '' ''4.機能説明 データグリッドビューのダブルバッファを有効にする

    Private Sub DoubleBuffer(ByVal DB As System.Windows.Forms.DataGridView, ByVal setting As Boolean)
        ' DoubleBuffered is not public on DataGridView, so it is set through reflection to cut
        ' flicker while the grid repaints.
        Dim t As Type = DB.GetType()
        Dim pi As System.Reflection.PropertyInfo = t.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
        pi.SetValue(DB, setting, Nothing)
    End Sub

    '' '' ''---------------------------------------------------------------------------------------------------------------------------
    '' '' ''1.機能 Config_Init
    Public Sub Config_Init()

        ' Row 0 acts as a column title row that is part of the data rows, which shifts every
        ' entry's row index up by one.
        With Me.DataGridView1

            ' ************ 先頭にダミーカラムを挿入
            ' 新しい行を作る
            .Rows.Add("")

            ' The title row and the No. column are painted in the control colour and keep it when
            ' selected, so they look like headers rather than data.
            .Rows(0).DefaultCellStyle.BackColor = SystemColors.Control

            .Rows(0).DefaultCellStyle.SelectionBackColor = SystemColors.Control

            .Rows(0).DefaultCellStyle.SelectionForeColor = Color.Black

            .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control

            .Columns(0).DefaultCellStyle.SelectionBackColor = SystemColors.Control

            .Columns(0).DefaultCellStyle.SelectionForeColor = Color.Black

            ' Frozen keeps the title row in view while scrolling.
            .Rows(0).Frozen = True

        End With

        Me.DataGridView1().Item(0, 0).Value = "No."
        Me.DataGridView1().Item(1, 0).Value = "Connection Name"
        Me.DataGridView1().Item(2, 0).Value = "MAC Address"
        Me.DataGridView1().Item(3, 0).Value = "Send Data"
        Me.DataGridView1().Item(4, 0).Value = "Separator"

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' Double-clicking the title row opens nothing.
        If Me.DataGridView1.CurrentCell.RowIndex = 0 Then Exit Sub

        '呼出元Formを記録
        g_呼び出し元 = "Config"

        ConfigProperty.ShowDialog()

    End Sub

    Public Sub ConfigSet()
        Dim DataString(8) As String
        Dim i As Integer

        ' The loop runs over the count of g_RouterData but reads g_DGV1ListData, so the two lists
        ' are expected to share positions.
        For i = 0 To g_RouterData.Count - 1

            ' 配列を０クリア
            Array.Clear(DataString, 0, DataString.Length)

            'データを取得
            Call MakeRowData(g_DGV1ListData(i), DataString)

            'データグリッドビューに挿入
            Me.DataGridView1.Rows.Add( _
                        i + 1, _
                        DataString(0), _
                        DataString(1), _
                        DataString(2), _
                        DataString(3) & " " & _
                        DataString(4) & " " & _
                        DataString(5) & " " & _
                        DataString(6) & " " & _
                        DataString(7) & " " & _
                        DataString(8))

            ' Entries whose 生存有無 flag is False are drawn dark gray.
            If g_DGV1ListData(i).生存有無 = False Then
                '描画色の変更
                Me.DataGridView1.Rows(i + 1).DefaultCellStyle.ForeColor = Color.DarkGray
            End If

        Next

    End Sub

    ''' <summary>
    ''' Fills slots 0 to 2 with name, MAC address and command. Slots 3 to 8 are filled only when
    ''' their flag equals 1, and any other value leaves the cleared slot as Nothing, which joins as
    ''' an empty string. With only Unit and Tab set, the callers' joined column reads "Unit   Tab
    ''' ".
    ''' </summary>
    Sub MakeRowData(ByVal NewRow As Memory_Info, ByRef Data() As String)
        Data(0) = NewRow.名前
        Data(1) = NewRow.MAC_Address
        Data(2) = NewRow.Command

        If NewRow.Unit有無 = 1 Then
            Data(3) = "Unit"
        End If

        If NewRow.Comma有無 = 1 Then
            Data(4) = "Comma"
        End If

        If NewRow.Space有無 = 1 Then
            Data(5) = "Space"
        End If

        If NewRow.Tab有無 = 1 Then
            Data(6) = "Tab"
        End If

        If NewRow.Set1有無 = 1 Then
            Data(7) = NewRow.Set1Txt
        End If

        If NewRow.Set2有無 = 1 Then
            Data(8) = NewRow.Set2Txt
        End If
    End Sub

End Class
