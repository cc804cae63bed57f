''' <summary>
''' The statistics file is read when it is chosen, and a finished test is added to it.
''' </summary>
Public Class StatisticsTests

    ' A copy of data/Statistics.ods holding two finished tests below its captions and its blank row 2.
    Private Function StatisticsFileWithTwoTests() As String
        Dim myFile As String = CopyOfData("Statistics.ods")
        Dim myOds As New Priroria.OdsReadWrite.OdsReaderWriter
        Dim myTable As DataTable = myOds.ReadOdsFile(myFile, 13).Tables(0)
        ' A row with only an empty first value reads back as a blank row, and it stays in the file
        ' only because the two test rows are written after it.
        myTable.Rows.Add({""})
        myTable.Rows.Add({"1", "14.12.2026 10:00:00", "Anna", "61", "English", "Swedish", "2", "2", "0", "0", "0", "0", "0"})
        myTable.Rows.Add({"2", "14.12.2026 11:00:00", "Bo", "75", "Swedish", "German", "2", "1", "1", "0", "1", "1", "1"})
        myOds.WriteODSstatistics(myTable, myFile)
        Return myFile
    End Function

    <Fact>
    Public Sub ChoosingAStatisticsFileListsItsTests()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()

        ' The copy with two tests is made while the argument is evaluated, before the timer
        ' starts, and its path is then typed into the open dialog.
        Dim myMessages As List(Of String) = Answering(Sub() myForm.btnChooseStatFile.PerformClick(), StatisticsFileWithTwoTests())

        Assert.Empty(myMessages)
        ' Cell 0 holds the id and cell 2 the name, with one grid row for each test.
        Assert.Equal({"1|Anna", "2|Bo"}, myForm.dgvStatListOfTests.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "|" & r.Cells(2).Value))
        Assert.Equal("Id:", myForm.dgvStatListOfTests.Columns(0).HeaderText)
        Assert.True(myForm.cbxAddTestToStatistics.Enabled)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub AFinishedTestIsWrittenToTheStatisticsFile()
        Dim myStatFile As String = StatisticsFileWithTwoTests()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()
        Answering(Sub() myForm.btnChooseStatFile.PerformClick(), myStatFile)
        myForm.cbxAddTestToStatistics.Checked = True
        ' The name is typed in lower case; the row written below holds it with each word
        ' capitalised.
        myForm.tbxYourName.Text = "carl dahl"
        myForm.tbxNumberOfQuestions.Text = "2"

        Dim myMessages As List(Of String) = Answering(Sub()
                                                          myForm.btnStartNewTest.PerformClick()
                                                          ' myItemA holds the expected answer of the current
                                                          ' question, so the first answer is right and the
                                                          ' three wrong ones use up the second question, which
                                                          ' ends the test.
                                                          TypeLine(myForm, myForm.tbxAnswer, PrivateField(myForm, "myItemA"))
                                                          TypeLine(myForm, myForm.tbxAnswer, "wrong")
                                                          TypeLine(myForm, myForm.tbxAnswer, "wrong")
                                                          TypeLine(myForm, myForm.tbxAnswer, "wrong")
                                                      End Sub)

        Assert.Equal({"Test ready!" & vbLf & vbLf & "Statistics saved."}, myMessages)
        Dim myRows As DataRowCollection = New Priroria.OdsReadWrite.OdsReaderWriter().ReadOdsFile(myStatFile, 13).Tables(0).Rows
        ' Five rows are the captions, the blank row, the two earlier tests and the new one, whose
        ' id follows them as 3.
        Assert.Equal(5, myRows.Count)
        Dim myRow As Object() = myRows(4).ItemArray
        ' Column 1 holds the time of the test, and it is left out of the check together with
        ' column 3.
        Assert.Equal({"3", "Carl Dahl", "English", "Swedish", "2", "1", "1", "0", "1", "1", "1"}, {myRow(0), myRow(2), myRow(4), myRow(5), myRow(6), myRow(7), myRow(8), myRow(9), myRow(10), myRow(11), myRow(12)})
        ' After saving, the grid lists the new test as its third row.
        Assert.Equal(3, myForm.dgvStatListOfTests.Rows.Count)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub AStatisticsFileThatCannotBeReadSwitchesStatisticsOff()
        Dim myFile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".ods")
        ' Plain text with an .ods name is not a zip archive, so reading it fails; exactly one
        ' message is expected, with statistics switched off and the source box left yellow.
        File.WriteAllText(myFile, "not a spreadsheet")
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()

        Dim myMessages As List(Of String) = Answering(Sub() myForm.btnChooseStatFile.PerformClick(), myFile)

        Assert.Single(myMessages)
        Assert.Equal(Color.Yellow, myForm.tbxStatSource.BackColor)
        Assert.False(myForm.cbxAddTestToStatistics.Checked)
        Assert.False(myForm.cbxAddTestToStatistics.Enabled)
        myForm.Close()
    End Sub
End Class
