''' <summary>
''' Lets the user edit a PAN ID and a channel, which are loaded from the settings INI file each time
''' the form loads and checked whenever a box loses focus: the channel is forced into 11–26 and the
''' PAN ID into four hex digits from 0001 to FFF0. The start button opens the serial port through
''' WinCT_For_Wireless and asks it to build the network. Only when that succeeds does it write both
''' values to the INI file and the shared globals and set g_NetWork_On. Close_Btn sets
''' g_Setting_Close, which Load clears again each time the form opens, and Enter moves focus to the
''' next control.
''' </summary>
Public Class Setting

    Private m_memory As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' Setting_Start_Btn_Click has no Handles clause, so this AddHandler is its only wiring;
        ' adding Handles as well would run the network setup twice per click.
        AddHandler Setting_Start_Btn.Click, AddressOf Setting_Start_Btn_Click
    End Sub

    Private Sub Close_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Btn.Click
        '共通変数にBackボタンを押されたことを知らせる。
        g_Setting_Close = True
        Me.Close()
    End Sub

    Private Sub Channel_Box_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Channel_Box.Enter
        'Channel情報を選択状態にする．
        Channel_Box.SelectAll()
    End Sub

    Private Sub Channel_Box_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Channel_Box.KeyPress
        ' This lets only digits and Backspace through as keys are typed; LostFocus still checks
        ' the whole value.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    Private Sub Channel_Box_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Channel_Box.LostFocus
        ' With exactly two characters, string order matches numeric order: "15" passes, "9" fails
        ' on length and "27" fails on range, and empty text also resets to 11.
        If Channel_Box.Text.Length = 2 And Channel_Box.Text >= "11" And Channel_Box.Text <= "26" Then
            Return
        End If
        '11～26のレンジ外の場合11に設定する．
        Channel_Box.Text = "11"
    End Sub

    '設定用フォーム上でEnterは次のコントロールへ移動する．KeyPreview = Trueは必須
    Private Sub Setting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not e.Control Then
            ' The forward flag is Not e.Shift, so Shift+Enter moves focus backward, and Ctrl+Enter
            ' is left to the control.
            Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
        End If
    End Sub

    Private Sub Setting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmpInI As New Ini_Access(g_SettingPass)
        '全てのデータの初期化．
        PAN_ID_Box.Text = tmpInI.GetIniData("Setting", "PAN_ID")
        ' The values read from the INI file are not checked here; the LostFocus handlers correct
        ' them only once a box loses focus.
        Channel_Box.Text = tmpInI.GetIniData("Setting", "Channel")
        Setting_Start_Btn.Enabled = True
        Close_Btn.Enabled = True
        g_Setting_Close = False
        Channel_Box.Enabled = True
        PAN_ID_Box.Enabled = True
        ProgressBar.Visible = False
    End Sub

    Private Sub PAN_ID_Box_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PAN_ID_Box.Enter
        PAN_ID_Box.SelectAll()
    End Sub

    Private Sub PAN_ID_Box_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PAN_ID_Box.GotFocus
        'PAN_IDの初期設定が変えれるようにする．
        PAN_ID_Box.SelectAll()
    End Sub

    Private Sub PAN_ID_Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PAN_ID_Box.LostFocus
        ' Padding to four characters makes the text comparison follow hex order. For example, "1A"
        ' becomes "001A" and passes, while "0" becomes "0000" and "1G" is no hex; both are reset
        ' to 0001.
        PAN_ID_Box.Text = PAN_ID_Box.Text.PadLeft(4, "0"c)

        If PAN_ID_Box.Text >= "0001" And PAN_ID_Box.Text <= "FFF0" And Not PAN_ID_Box.Text Like "*[!0-9A-Fa-f]*" Then
            Return
        End If
        PAN_ID_Box.Text = "0001"
    End Sub

    Private Sub Setting_Start_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' If the port does not open, nothing is saved and the globals stay unchanged.
        If WinCT_For_Wireless.RS232C_Open() = False Then
            Exit Sub
        End If

        ' NetWork_Making returns False when every step ran.
        If WinCT_For_Wireless.NetWork_Making() = False Then
            Dim tmpInI As New Ini_Access(g_SettingPass)
            tmpInI.WriteIniData("Setting", "PAN_ID", PAN_ID_Box.Text)
            tmpInI.WriteIniData("Setting", "Channel", Channel_Box.Text)
            ' Units that join from now on take these into their records.
            g_PAN_ID = PAN_ID_Box.Text
            g_Channel = Channel_Box.Text
            g_NetWork_On = True
            WinCT_For_Wireless.Test_Btn.Enabled = True
        End If
    End Sub

    Private Sub Setting_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focusing here raises Channel_Box.Enter, whose SelectAll highlights the loaded channel so
        ' that typing replaces it.
        Channel_Box.Focus()
    End Sub

End Class
