Imports System.Text

''' <summary>
''' The Config window, the Property dialog, the data files, Excel, copying, the close prompts and
''' the warning window.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' Returns the project's default Config instance, the same form the program itself opens from
    ''' its menu, so tests read the window the user would see.
    ''' </summary>
    Private ReadOnly Property Config As Config
        Get
            Return My.MyProject.Forms.Config
        End Get
    End Property

    ''' <summary>
    ''' Opens Config → Open, activated as the window manager does, with the unit of grid row n
    ''' selected.
    ''' </summary>
    Private Sub OpenConfigAt(ByVal row As Integer)
        ' Config is opened through the main menu; its Activated handler is then raised by hand,
        ' and the current cell is set on column 1, the connection name, of the given row.
        Click(Main.ConfigOpenToolStripMenuItem)
        Raise(Config, "OnActivated", EventArgs.Empty)
        ' Row 0 of this grid holds the column headings, so unit k sits at row k.
        Config.DataGridView1.CurrentCell = Config.DataGridView1(1, row)
        Config.DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Data in DataGridView2 as readings leave it: unit names in row 0, numbers in column 0.
    ''' </summary>
    Private Sub FillData(ByVal name As String)
        ' Only a column is added here, so DataGridView2 must already hold column 0 and row 0;
        ' FillData leaves a grid that saves as ",name" then "1,12.34".
        Main.DataGridView2.Columns.Add("", "")
        Main.DataGridView2(1, 0).Value = name
        Main.DataGridView2.Rows.Add("1", "12.34")
    End Sub

    <Fact>
    Public Sub ConfigListsTheUnitsAndUpSwapsTwo()
        Run(Sub()
                ' The two units differ only in their third argument, which the Separator column
                ' shows as different texts.
                StartProgram("none", Unit("Scale A", 1, "111000000"), Unit("Scale B", 2, "100110000"))
                OpenConfigAt(2)
                Dim grid As DataGridView = Config.DataGridView1
                Assert.Equal({"No.", "Connection Name", "MAC Address", "Send Data", "Separator"}, Cells(grid, 0))
                Assert.Equal({"1", "Scale A", "0013A2-0040-000001", "Q", "Unit Comma Space   "}, Cells(grid, 1))
                Assert.Equal({"2", "Scale B", "0013A2-0040-000002", "Q", "Unit   Tab : "}, Cells(grid, 2))

                ' Up is clicked only once the selection of row 2 has enabled it.
                WaitFor(Function() Config.Up_Btn.Enabled)
                Click(Config.Up_Btn)
                ' The swap is checked in three places that must stay in step: the order of
                ' g_RouterData, the Config grid with its renumbered No. column, and
                ' Main.DataGridView1.
                Assert.StartsWith("Scale B,", g_RouterData(0))
                Assert.StartsWith("Scale A,", g_RouterData(1))
                Assert.Equal({"1", "Scale B", "0013A2-0040-000002", "Q", "Unit   Tab : "}, Cells(grid, 1))
                Assert.Equal({"2", "Scale A", "0013A2-0040-000001", "Q", "Unit Comma Space   "}, Cells(grid, 2))
                Assert.Equal({"True", "Scale B"}, Cells(Main.DataGridView1, 0))
                Assert.Equal({"True", "Scale A"}, Cells(Main.DataGridView1, 1))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheUnitAndSendsATLEAVEWithItsLongAddress()
        ' ModuleStandIn gives the port name passed to StartProgram and records in Received what
        ' the program writes to it.
        Using standin As New ModuleStandIn(2)
            Run(Sub()
                    StartProgram(standin.Port, Unit("Scale A", 1), Unit("Scale B", 2))
                    OpenConfigAt(1)
                    WaitFor(Function() Config.Delete_Btn.Enabled)
                    ' Answer is preset so the delete confirmation is answered Yes.
                    Answer = DialogResult.Yes
                    ' While the port is not connected the delete is confirmed and then refused
                    ' with the port message; the second click, with nothing selected, adds no
                    ' message, and no row or record is removed.
                    Click(Config.Delete_Btn)
                    Config.DataGridView1.ClearSelection()
                    Click(Config.Delete_Btn)
                    Assert.Equal({"Will you Delete""Scale A""?", "SerialPort be Open or it doesn't exist "}, Said)
                    Assert.Equal(3, Config.DataGridView1.RowCount)
                    Assert.Equal(2, g_RouterData.Count)
                    Config.Close()

                    ' After the two Connect clicks the same delete goes through with only the
                    ' confirmation prompt.
                    Click(Main.Connect_Btn)
                    Click(Main.Connect_Btn)
                    OpenConfigAt(1)
                    Said.Clear()
                    Click(Config.Delete_Btn)
                    Assert.Equal({"Will you Delete""Scale A""?"}, Said)
                    Assert.Equal(1, g_RouterData.Count)
                    Assert.StartsWith("Scale B,", g_RouterData(0))
                    ' The remaining unit moves up to row 1 and is renumbered 1; two grid rows are
                    ' the heading row plus that unit.
                    Assert.Equal({"1", "Scale B", "0013A2-0040-000002", "Q", "Unit Comma Space   "}, Cells(Config.DataGridView1, 1))
                    Assert.Equal(2, Config.DataGridView1.RowCount)
                    Assert.Equal(1, Main.DataGridView1.RowCount)
                    Assert.Equal("Scale B", Main.DataGridView1(1, 0).Value)
                    ' The long address is the unit's MAC Address with its dashes taken out,
                    ' "0013A2-0040-000001" giving "0013A20040000001"; Received is polled because
                    ' the command can reach the port after Click returns.
                    WaitFor(Function() standin.Received.Contains("ATLEAVE 0013A20040000001"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub PropertyOkStoresTheUnitsSettingsAndItsPreviewSplitsAReading()
        Run(Sub()
                StartProgram("none", Unit("Scale A", 1), Unit("Scale B", 2))
                OpenConfigAt(2)
                WaitFor(Function() Config.Property_Btn.Enabled)
                Dim dialog As ConfigProperty = My.MyProject.Forms.ConfigProperty
                ' The Property dialog is modal, so the second lambda runs while it is shown after
                ' the first lambda opens it; clicking OK inside ends it.
                InModal(dialog, Sub() Click(Config.Property_Btn),
                        Sub()
                            Assert.Equal("Scale B", dialog.Connection_Name_Txt.Text)
                            dialog.Connection_Name_Txt.Text = "Tank 2"
                            dialog.Command_Txt.Text = "U"
                            dialog.Space_Check.Checked = False
                            dialog.Set1_Check.Checked = True
                            dialog.Comma_Radio.Checked = True
                            dialog.Interval_Txt.Text = "5"
                            ' Separate takes a raw reading and a second value that lands in
                            ' RSSI_Label; row 0 of column 1 holds the connection name and the
                            ' split fields follow, the number shown with a comma in place of its
                            ' point.
                            dialog.Separate("ST,+00012.34  g", "40")
                            Assert.Equal({"", "ST", "+00012,34", "  g"}, Cells(dialog.DataGridView1, 1))
                            Assert.Equal("Tank 2", dialog.DataGridView1(1, 0).Value)
                            Assert.Equal("40", dialog.RSSI_Label.Text)
                            dialog.Tab_Check.Checked = True
                            ' With Tab also checked, the same reading separated by a tab splits
                            ' into the same fields.
                            dialog.Separate("ST" & vbTab & "+00012.34  g", "40")
                            Assert.Equal({"", "ST", "+00012,34", "  g"}, Cells(dialog.DataGridView1, 1))
                            Click(dialog.OK_Btn)
                        End Sub)
                ' OK rewrites the unit's record in g_RouterData, carrying the new name, command
                ' "U" and interval "5".
                Assert.Equal("Tank 2,0001,11,0013A2-0040-000002,0002,U,:,;,110110001,1,5,1", g_RouterData(1))
                ' The Separator column now reads without Space and with Tab, following the checks
                ' changed above.
                Assert.Equal({"2", "Tank 2", "0013A2-0040-000002", "U", "Unit Comma  Tab : "}, Cells(Config.DataGridView1, 2))
                Assert.Equal("Tank 2", Main.DataGridView1(1, 1).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveDataWritesAShiftJisCsvAndOpenReadsItBack()
        ' A random temp file name keeps runs from reusing one another's files.
        Dim file As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName & ".csv")
        Run(Sub()
                ' A non-ASCII unit name checks that the saved bytes are Shift_JIS, since the file
                ' is read back with that encoding.
                StartProgram("none", Unit("秤A", 1))
                FillData("秤A")
                TypedFileName = file
                Click(Main.SaveDataToolStripMenuItem)
                Assert.Equal({",秤A", "1,12.34"}, IO.File.ReadAllLines(file, Encoding.GetEncoding("shift_jis")))
                Assert.Equal(Path.GetFileName(file), Main.FileName.Text)
                Assert.Equal(1, g_ReadDataCnt)

                ' The grid is reset and the name set to "New.csv"; TypedFileName still holds the
                ' saved file, so Open reads that file back.
                Main.DataGridView2.Columns.Clear()
                Main.DataGridView2Init()
                Main.FileName.Text = "New.csv"
                Click(Main.OpenToolStripMenuItem)
                Assert.Equal({"", "秤A"}, Cells(Main.DataGridView2, 0))
                Assert.Equal({"1", "12.34"}, Cells(Main.DataGridView2, 1))
                Assert.Equal(Path.GetFileName(file), Main.FileName.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewClearsTheGridAndTheCounters()
        Run(Sub()
                StartProgram("none", Unit("Scale A", 1))
                FillData("Scale A")
                ' Each counter is made nonzero so that New must reset it.
                g_DGV1ListData(0).SeqNo = 1
                g_DGV1ListData(1).SepaStart = 2
                g_ReadDataCnt = 1
                Main.FileName.Text = "Lot7.csv"
                Answer = DialogResult.Yes
                Click(Main.NewToolStripMenuItem)
                Assert.Equal({"Will you clear this data ?"}, Said)
                ' One column and one row is the grid as DataGridView2Init leaves it.
                Assert.Equal(1, Main.DataGridView2.ColumnCount)
                Assert.Equal(1, Main.DataGridView2.RowCount)
                Assert.Equal(0, g_DGV1ListData(0).SeqNo)
                Assert.Equal(0, g_DGV1ListData(1).SepaStart)
                Assert.Equal(0, g_ReadDataCnt)
                Assert.Equal("New.csv", Main.FileName.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyAllAreaPutsTheGridsTextOnTheClipboard()
        Run(Sub()
                StartProgram("none", Unit("Scale A", 1))
                FillData("Scale A")
                ' Clearing first makes the assertions depend on text that the copy itself put
                ' there.
                Clipboard.Clear()
                Click(Main.AllAreaToolStripMenuItem)
                Dim text As String = Clipboard.GetText()
                Assert.Contains("Scale A", text)
                Assert.Contains("12.34", text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExcelOpenWritesTheCsvIntoDataAndExcelOpensIt()
        ' The Excel step reports on the console, so Console.Out is captured, and Finally restores
        ' it even if the click throws.
        Dim said As New StringWriter
        Dim out As TextWriter = Console.Out
        Run(Sub()
                StartProgram("none", Unit("Scale A", 1))
                FillData("Scale A")
                Main.FileName.Text = "Lot7"
                Console.SetOut(said)
                Try
                    Click(Main.ExcelOpenToolStripMenuItem)
                Finally
                    Console.SetOut(out)
                End Try
                ' The CSV goes to a "data" folder beside the program, named from FileName with
                ' ".csv" added.
                Assert.Equal({",Scale A", "1,12.34"}, IO.File.ReadAllLines(Beside(Path.Combine("data", "Lot7.csv"))))
                Assert.Contains("data\Lot7.csv: 2 rows", said.ToString)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingAsksOnlyWhenTheUnitsChanged()
        Run(Sub()
                StartProgram("none", Unit("Scale A", 1), Unit("Scale B", 2))
                Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
                ' While g_RouterData still matches the startup data, both close checks return
                ' False without a prompt.
                Assert.False(CloseDialogMain(e))
                Assert.False(CloseDialog(e))
                Assert.Empty(Said)

                ' Renaming a unit makes g_RouterData differ from g_StartUpRouterData, which is
                ' what triggers the save prompt.
                g_RouterData(1) = g_RouterData(1).Replace("Scale B", "Tank 2")
                Answer = DialogResult.Cancel
                ' Answering Cancel returns True and sets e.Cancel, so the window stays open.
                Assert.True(CloseDialogMain(e))
                Assert.True(e.Cancel)
                Assert.Equal({"Will you Save Config Data ?"}, Said)

                ' A config file that can't be written: each save says so and nothing closes.
                g_ConfigPass = Beside(Path.Combine("no-such-folder", "Config.ini"))
                Answer = DialogResult.Yes
                e.Cancel = False
                ' Trace of Said: CloseDialog prompts then fails, the Save Config menu fails
                ' without a prompt, and Main.Close prompts, fails and leaves Main visible.
                Assert.True(CloseDialog(e))
                Assert.True(e.Cancel)
                Click(Main.SaveConfigToolStripMenuItem)
                Main.Close()
                Assert.True(Main.Visible)
                Dim failed As String = "Could not find a part of the path """ & g_ConfigPass & """."
                Assert.Equal({"Will you Save Config Data ?", "Will you Save Config Data ?", failed, failed, "Will you Save Config Data ?", failed}, Said)
                ' The startup copy still holds the old name, so the units still count as changed.
                Assert.StartsWith("Scale B,", g_StartUpRouterData(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedReadingsOffersToSaveThem()
        Dim file As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName & ".csv")
        Run(Sub()
                StartProgram("none", Unit("Scale A", 1))
                FillData("Scale A")
                Answer = DialogResult.Yes
                ' With no file name typed, the save does not happen and the close is cancelled.
                TypedFileName = Nothing
                Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
                Assert.True(CloseDialogDataMain(e))
                Assert.True(e.Cancel)
                TypedFileName = file
                ' With a file name typed, the readings are saved and closing goes ahead.
                Assert.False(CloseDialogDataMain(New FormClosingEventArgs(CloseReason.UserClosing, False)))
                Assert.Equal({"Will you save this Data ?", "Will you save this Data ?"}, Said)
                Assert.Equal({",Scale A", "1,12.34"}, IO.File.ReadAllLines(file))
                Assert.Equal(Path.GetFileName(file), Main.FileName.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub The9900thReadingOfAUnitOpensTheWarningWithItsName()
        Using standin As New ModuleStandIn(1)
            Run(Sub()
                    StartProgram(standin.Port, Unit("Scale A", 1))
                    Main.ALL_CheckBox.Checked = True
                    Click(Main.Connect_Btn)
                    ' The 9899 added rows and SeqNo 9899 put the next reading at number 9900.
                    Main.DataGridView2.Rows.Add(9899)
                    g_DGV1ListData(0).SeqNo = 9899
                    standin.Type("0001")
                    ' The reading arrives through the port after Type returns, so the test waits
                    ' for the warning window to open.
                    WaitFor(Function() Application.OpenForms.OfType(Of F_Warning).Any)
                    ' At reading 9900 the message names the unit and counts 100 readings left.
                    Assert.Equal("""Scale A""A preservation maximum is reached by remainder 100 data", Application.OpenForms.OfType(Of F_Warning).Single.Label1.Text)
                    Assert.Equal(9900, g_DGV1ListData(0).SeqNo)
                    ' Row 9900 of DataGridView2 holds the number parsed from the typed reading.
                    Assert.Equal("+00012.34", Main.DataGridView2(2, 9900).Value)
                End Sub)
        End Using
    End Sub

End Class
