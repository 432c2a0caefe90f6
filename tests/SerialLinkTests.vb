''' <summary>
''' Setting → Start, Connect, the Test window, the Command button and the module's own lines,
''' against the module stand-in.
''' </summary>
Public Class SerialLinkTests

    <Fact>
    Public Sub SettingStartMakesTheNetworkAndAJoinedUnitIsListedAndSaved()
        Using standin As New ModuleStandIn(1)
            Run(Sub()
                    ' No units are passed, so Config.ini is deleted and the only row the grid can
                    ' gain is the unit that joins.
                    StartProgram(standin.Port)
                    Dim setting As Setting = My.MyProject.Forms.Setting
                    InModal(setting, Sub() Click(Main.SettingOpenToolStripMenuItem),
                            Sub()
                                ' 1G is not hexadecimal, so losing focus must put back 0001, the
                                ' PAN_ID that StartProgram wrote into Setting.ini.
                                setting.PAN_ID_Box.Text = "1G"
                                Raise(setting.PAN_ID_Box, "OnLostFocus", EventArgs.Empty)
                                Assert.Equal("0001", setting.PAN_ID_Box.Text)
                                setting.Channel_Box.Text = "12"
                                ' FFFF is refused. The harness answers the SettingError box with
                                ' OK, the network stays off and the box stays editable. The single
                                ' ATSTARTPAN counted after Run shows that nothing reached the
                                ' module for this attempt.
                                setting.PAN_ID_Box.Text = "FFFF"
                                Click(setting.Setting_Start_Btn)
                                Assert.Equal({"SettingError"}, Said)
                                Assert.False(g_NetWork_On)
                                Assert.True(setting.PAN_ID_Box.Enabled)
                                setting.PAN_ID_Box.Text = "00A1"
                                ' Channel 12 goes out in hexadecimal, hence ATSTARTPAN C 00A1.
                                Click(setting.Setting_Start_Btn)
                                Assert.True(g_NetWork_On)
                                WaitFor(Function() Main.DataGridView1.RowCount = 1)
                            End Sub)
                    Assert.True(Main.Test_Btn.Enabled)
                    Assert.Equal({"True", "No.1"}, Cells(Main.DataGridView1, 0))
                    Dim ini As New Ini_Access(g_SettingPass)
                    Assert.Equal("00A1", ini.GetIniData("Setting", "PAN_ID"))
                    Assert.Equal("12", ini.GetIniData("Setting", "Channel"))

                    Click(Main.SaveConfigToolStripMenuItem)
                    ' The saved record carries the new PAN_ID and channel, the long address
                    ' regrouped as 0013A2-0040-000001, and the PropertyInit of Setting.ini.
                    Assert.Equal({"No.1,00A1,12,0013A2-0040-000001,0001,Q,:,;,111100000,1,1,1"}, File.ReadAllLines(Beside("Config.ini")))
                End Sub)
            Assert.Contains("ATSTARTPAN C 00A1", standin.Received)
            Assert.Equal(1, standin.Received.Count(Function(l) l.StartsWith("ATSTARTPAN")))
        End Using
    End Sub

    <Fact>
    Public Sub AKnownUnitThatRejoinsWithANewShortAddressIsRevivedAndSaved()
        Using standin As New ModuleStandIn(1)
            Run(Sub()
                    StartProgram(standin.Port, Unit("Scale A", 9).Replace("-000009,", "-000001,"))
                    Dim setting As Setting = My.MyProject.Forms.Setting
                    InModal(setting, Sub() Click(Main.SettingOpenToolStripMenuItem),
                            Sub()
                                Click(setting.Setting_Start_Btn)
                                WaitFor(Function() g_DGV1ListData(0).ShortAddress = "0001")
                            End Sub)
                    ' Only the short address changes: in the file, in g_StartUpRouterData, and in
                    ' the single grid row rather than a second one.
                    Dim saved As String = "Scale A,0001,11,0013A2-0040-000001,0001,Q,:,;,111000000,1,1,1"
                    Assert.Equal({saved}, File.ReadAllLines(Beside("Config.ini")))
                    Assert.Equal({saved}, g_StartUpRouterData)
                    Assert.Equal(1, Main.DataGridView1.RowCount)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AReadingIsSplitAfterItsTimeWithDigitGroupsTheDecimalCommaAndTabs()
        Using standin As New ModuleStandIn(1)
            Run(Sub()
                    ' Flags 010100011 tick only Comma, Tab, Time and decimal comma. Unit, Space,
                    ' Set1, Set2 and Date stay off.
                    StartProgram(standin.Port, Unit("Scale A", 1, "010100011"))
                    Main.ALL_CheckBox.Checked = True
                    Click(Main.Connect_Btn)
                    standin.Type("0001 1,234.5, 7" & vbTab & "8")
                    Dim grid As DataGridView = Main.DataGridView2
                    WaitFor(Function() grid.RowCount > 1 AndAlso grid(3, 1).Value IsNot Nothing)
                    Assert.Matches("^\d\d:\d\d:\d\d$", grid(1, 1).Value.ToString)
                    ' The comma inside 1,234 joins digit groups and does not split the cell. The
                    ' decimal point becomes a comma. The next comma and the tab split the rest,
                    ' and the space before 7 stays because Space is off. Column 1 holds the time.
                    Assert.Equal({"1,234,5", " 7", "8"}, Cells(grid, 1).Skip(2))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectGreysAndNamesTheUnitThatDoesNotAnswer()
        Using standin As New ModuleStandIn(2)
            ' Unit 0002 is off but still counts as joined, so its acknowledgement gets FAIL ER
            ' only after 1.5 s, later than the program waits.
            standin.Type("OFF 0002")
            Run(Sub()
                    StartProgram(standin.Port, Unit("Scale A", 1), Unit("Scale B", 2))
                    Click(Main.Connect_Btn)
                    Assert.Equal({"""Scale B""Not Cheked Retry Power Supply"}, Said)
                    Assert.Equal(Color.Empty, Main.DataGridView1.Rows(0).DefaultCellStyle.ForeColor)
                    Assert.Equal(Color.DarkGray, Main.DataGridView1.Rows(1).DefaultCellStyle.ForeColor)
                    Assert.Equal(2, g_RouterData.Count)
                    Assert.False(Main.ProgressBar1.Visible)
                    Assert.True(g_NetWork_On)
                    Assert.True(Main.Test_Btn.Enabled)
                    Assert.True(g_DataCollection)
                    Dim grid As DataGridView = Main.DataGridView2
                    ' Unit 1 still reports, with its 12.34 in sign-and-five-digit form.
                    WaitFor(Function() grid.RowCount > 1 AndAlso Cells(grid, 1).Contains("+00012.34"))
                End Sub)
            Assert.Contains("ATNETRECOVER", standin.Received)
        End Using
    End Sub

    <Fact>
    Public Sub CollectingSplitsAReadingByTheUnitsSeparatorsAndConnectAgainStops()
        Using standin As New ModuleStandIn(1)
            Run(Sub()
                    ' Flags 111000000 tick Unit, Comma and Space, so the reading ST,+00012.34
                    ' followed by two spaces and g is split at the comma and at the spaces.
                    StartProgram(standin.Port, Unit("Scale A", 1, "111000000"))
                    Click(Main.Connect_Btn)
                    Assert.Equal("Stop", Main.Connect_Btn.Text)
                    Assert.Equal("Monitor", Main.Test_Btn.Text)
                    Assert.False(Main.SettingSToolStripMenuItem.Enabled)
                    Assert.False(Main.Command_Btn.Enabled)
                    Dim grid As DataGridView = Main.DataGridView2
                    WaitFor(Function() grid.RowCount > 1 AndAlso grid(4, 1).Value IsNot Nothing)
                    Assert.Equal("Scale A", grid(1, 0).Value)
                    Assert.Equal({"1", "ST", "+00012.34", " ", "g"}, Cells(grid, 1).Take(5))

                    Click(Main.Connect_Btn)
                    Assert.Equal("Connect", Main.Connect_Btn.Text)
                    Assert.Equal("Test", Main.Test_Btn.Text)
                    Assert.True(Main.SettingSToolStripMenuItem.Enabled)
                    Assert.False(g_DataCollection)
                    Dim rows As Integer = grid.RowCount
                    ' 2.5 s spans more than two of the one-second sends, so any reading still
                    ' arriving after Stop would add a row.
                    Pause(2500)
                    Assert.Equal(rows, grid.RowCount)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CommandButtonWithAllTickedSendsTheChosenCommand()
        Using standin As New ModuleStandIn(1)
            Run(Sub()
                    StartProgram(standin.Port, Unit("Scale A", 1))
                    Main.ALL_CheckBox.Checked = True
                    Main.ComboBox1.Text = "Z"
                    Click(Main.Connect_Btn)
                    Assert.True(Main.Command_Btn.Enabled)
                    Click(Main.Command_Btn)
                    WaitFor(Function() Main.DataGridView2.RowCount > 1 AndAlso Main.DataGridView2(2, 1).Value IsNot Nothing)
                    ' Column 2 holds the number, as with the default record's flags.
                    Assert.Equal("+00012.34", Main.DataGridView2(2, 1).Value)
                End Sub)
            Assert.Equal("ATTXDATAU 0 0 0001 02 Z1", standin.Received.Last(Function(l) l.StartsWith("ATTXDATAU")))
        End Using
    End Sub

    <Fact>
    Public Sub TestWindowShowsAUnitsReading()
        Using standin As New ModuleStandIn(1)
            Run(Sub()
                    StartProgram(standin.Port, Unit("Scale A", 1))
                    Click(Main.Connect_Btn)
                    Click(Main.Connect_Btn)
                    Click(Main.Test_Btn)
                    Dim monitor As TestMoniter = My.MyProject.Forms.TestMoniter
                    Assert.Equal("Test", monitor.Text)
                    WaitFor(Function() monitor.DataGridView1(2, 0).Value IsNot Nothing)
                    ' The sign and leading zeros of +00012.34 become spaces, keeping its width of
                    ' nine characters.
                    Assert.Equal({"Scale A", "○", "    12.34  g"}, Cells(monitor.DataGridView1, 0))
                End Sub)
            Assert.Contains("ATTXDATAU 0 0 0001 01 Q", standin.Received)
        End Using
    End Sub

    <Fact>
    Public Sub AChannelChangeRewritesEveryUnitsChannelInConfig()
        Using standin As New ModuleStandIn(2)
            Run(Sub()
                    StartProgram(standin.Port, Unit("Scale A", 1), Unit("Scale B", 2))
                    Click(Main.Connect_Btn)
                    Click(Main.Connect_Btn)
                    standin.Type("ECHGCH 0F")
                    ' The module reports channel 0F unasked, and the program writes 15 into field
                    ' 2 of every record. The file is polled because the line arrives from the
                    ' serial thread.
                    WaitFor(Function() File.ReadAllLines(Beside("Config.ini")).All(Function(l) l.Split(","c)(2) = "15"))
                    Assert.Equal(2, File.ReadAllLines(Beside("Config.ini")).Length)
                    Assert.Equal("15", g_Channel)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AMissingPortLeavesTheProgramDisconnected()
        Run(Sub()
                StartProgram(Path.Combine(Path.GetTempPath, "no-such-port"), Unit("Scale A", 1))
                Click(Main.Connect_Btn)
                Assert.Equal({"SerialPort be Open or it doesn't exist "}, Said)
                Assert.Equal("Connect", Main.Connect_Btn.Text)
                Assert.False(g_NetWork_On)
                Assert.False(g_DataCollection)
            End Sub)
    End Sub

End Class
