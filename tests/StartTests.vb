''' <summary>
''' The program starts with the units of Config.ini and the settings of Setting.ini; the edit
''' dialog; the settings file access.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowShowsTheUnitsOfConfigAndTheCommandList()
        Run(Sub()
                ' Port none opens nothing. Scale B's record ends 1,1,0 instead of 1,1,1, and that
                ' last field decides the tick in the grid's first column.
                StartProgram("none", Unit("Scale A", 1, "111000000"), Unit("Scale B", 2).Replace(",1,1,1", ",1,1,0"))
                Dim grid As DataGridView = Main.DataGridView1
                Assert.Equal({"True", "Scale A"}, Cells(grid, 0))
                Assert.Equal({"False", "Scale B"}, Cells(grid, 1))
                Assert.Equal({"Q", "Z", "U", "U&Q", "Z&Q"}, Main.ComboBox1.Items.Cast(Of String).ToArray)
                ' Q comes from ComList in Setting.ini.
                Assert.Equal("Q", Main.ComboBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditDialogWritesADataCellAndTheFileNameBack()
        Run(Sub()
                StartProgram("none")
                Main.DataGridView2.Columns.Add("", "")
                Main.DataGridView2.Rows.Add("1", "12.34")
                ' The added row sits at index 1. Double-clicking its column 1 opens Change
                ' captioned Data with the cell's text, and OK writes the box back to that cell and
                ' closes.
                Raise(Main.DataGridView2, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 1))
                Assert.Equal("Data", My.MyProject.Forms.Change.Text)
                Assert.Equal("12.34", My.MyProject.Forms.Change.TextBox1.Text)
                My.MyProject.Forms.Change.TextBox1.Text = "56.78"
                Click(My.MyProject.Forms.Change.OK_Btn)
                Assert.Equal("56.78", Main.DataGridView2(1, 1).Value)
                Assert.False(My.MyProject.Forms.Change.Visible)

                ' The file name reuses the same Change form under the caption File Name, starting
                ' from New.csv.
                Raise(Main.FileName, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("File Name", My.MyProject.Forms.Change.Text)
                Assert.Equal("New.csv", My.MyProject.Forms.Change.TextBox1.Text)
                My.MyProject.Forms.Change.TextBox1.Text = "Lot7.csv"
                Click(My.MyProject.Forms.Change.OK_Btn)
                Assert.Equal("Lot7.csv", Main.FileName.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsWrittenReadBackAndAMissingKeyReadsEmpty()
        Dim file As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        IO.File.WriteAllText(file, "[Setting]" & vbCrLf & "Channel=11" & vbCrLf & "[Other]" & vbCrLf & "Channel=20" & vbCrLf)
        Dim ini As New Ini_Access(file)
        ' Writing updates Channel in place, adds PAN_ID to the existing section and creates a
        ' section that was absent.
        ini.WriteIniData("Setting", "PAN_ID", "00A1")
        ini.WriteIniData("Setting", "Channel", "26")
        ini.WriteIniData("New Section", "Key", "U&Q")
        Assert.Equal("26", ini.GetIniData("Setting", "Channel"))
        ' Section and key names match regardless of case.
        Assert.Equal("00A1", ini.GetIniData("setting", "pan_id"))
        ' The same key in another section is kept apart.
        Assert.Equal("20", ini.GetIniData("Other", "Channel"))
        Assert.Equal("U&Q", ini.GetIniData("New Section", "Key"))
        ' An absent key and an absent section both read as the empty string.
        Assert.Equal("", ini.GetIniData("Setting", "Port"))
        Assert.Equal("", ini.GetIniData("Missing", "Channel"))
    End Sub

End Class
