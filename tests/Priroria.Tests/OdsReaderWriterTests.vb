''' <summary>
''' Loading a language file, and the rules of the .ods reader and writer under it.
''' </summary>
Public Class OdsReaderWriterTests

    <Fact>
    Public Sub ChoosingALanguageFileFillsTheListsAndCounts()
        Dim myForm As Priroria.frmMain = OpenMainForm()
        ' The timer types the copied file's path into the open dialog; an empty message list means
        ' that loading showed no message box.
        Dim myMessages As List(Of String) = Answering(Sub() myForm.btnChooseFile.PerformClick(), CopyOfData("Similar.ods"))

        Assert.Empty(myMessages)
        Assert.Equal({"English", "German", "Swedish"}, myForm.ddlQuestionLanguage.Items.Cast(Of KeyValuePair(Of String, String)).Select(Function(l) l.Value))
        Assert.Equal("English", myForm.ddlQuestionLanguage.Text)
        Assert.Equal("Swedish", myForm.ddlAnswerLanguage.Text)
        ' The word-type list starts with an empty entry ahead of the types found in the file.
        Assert.Equal({"", "Noun", "Verb", "Adjective"}, myForm.ddlWordTypes.Items.Cast(Of KeyValuePair(Of String, String)).Select(Function(t) t.Value))
        Assert.Equal("Identified languages: 3     Word lines found: 16 (64 in total)", myForm.lblNumberOfWordLines.Text)
        Assert.True(myForm.btnStartNewTest.Enabled)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub ALanguageFileWithoutProgramEndLoadsNothing()
        Dim myFile As String = CopyOfData("Similar.ods")
        Dim myOds As New Priroria.OdsReadWrite.OdsReaderWriter
        Dim mySheet As DataTable = myOds.ReadOdsFile(myFile, 0).Tables(0)
        ' Column1 is the name DataTable gives its first unnamed column, so the filter finds the
        ' marker row in column A and clears it; writing the table back puts this one sheet over
        ' the copy's first sheet, and a missing marker row would make the (0) index throw.
        mySheet.Select("Column1 = '(*program end*)'")(0).Item(0) = ""
        myOds.WriteODSstatistics(mySheet, myFile)
        Dim myForm As Priroria.frmMain = OpenMainForm()

        Dim myMessages As List(Of String) = Answering(Sub() myForm.btnChooseFile.PerformClick(), myFile)

        Assert.Equal({"Could not find (*PROGRAM END*) in column A"}, myMessages)
        Assert.Equal(0, myForm.ddlQuestionLanguage.Items.Count)
        Assert.Equal("", myForm.lblNumberOfWordLines.Text)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub ReaderHonoursRepeatsAndKeepsBlankRowsBetweenFilledRows()
        Dim myFile As String = OdsWithSheets(
            "<table:table table:name=""Words"">" &
            "<table:table-row><table:table-cell><text:p>a</text:p></table:table-cell><table:table-cell table:number-columns-repeated=""2""><text:p>b</text:p></table:table-cell>" &
            "<table:table-cell table:number-columns-repeated=""2""/><table:table-cell><text:p>c<text:s text:c=""2""/>d</text:p><text:p>e</text:p></table:table-cell><table:table-cell table:number-columns-repeated=""1000""/></table:table-row>" &
            "<table:table-row table:number-rows-repeated=""2""><table:table-cell table:number-columns-repeated=""1024""/></table:table-row>" &
            "<table:table-row table:number-rows-repeated=""2""><table:table-cell><text:p>x</text:p></table:table-cell></table:table-row>" &
            "<table:table-row table:number-rows-repeated=""1048570""><table:table-cell table:number-columns-repeated=""1024""/></table:table-row>" &
            "</table:table><table:table table:name=""Other""><table:table-row><table:table-cell><text:p>y</text:p></table:table-cell></table:table-row></table:table>")
        Dim myOds As New Priroria.OdsReadWrite.OdsReaderWriter

        Dim myTables As DataTableCollection = myOds.ReadOdsFile(myFile, 0).Tables
        Assert.Equal({"Words", "Other"}, myTables.Cast(Of DataTable).Select(Function(t) t.TableName))
        ' Row 1 gives a and b twice, then two empty cells held back until the filled cell follows;
        ' its text:s adds two spaces and its second paragraph comes after an LF. Its trailing 1000
        ' empty cells are never added, so the width is 6. The two blank rows stay because the x
        ' rows follow, and the 1048570 blank rows at the end are dropped.
        Assert.Equal({"a|b|b|||c  d" & vbLf & "e", "|||||", "|||||", "x|||||", "x|||||"}, myTables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))

        Dim myFixedWidth As DataTable = myOds.ReadOdsFile(myFile, 13).Tables(0)
        ' A fixed width of 13 pads every row with empty cells and leaves the row count at 5.
        Assert.Equal(13, myFixedWidth.Columns.Count)
        Assert.Equal(5, myFixedWidth.Rows.Count)
    End Sub

    <Fact>
    Public Sub WrittenStatisticsReadBackTheSame()
        Dim myFile As String = CopyOfData("Statistics.ods")
        Dim myOds As New Priroria.OdsReadWrite.OdsReaderWriter
        Dim myTable As DataTable = myOds.ReadOdsFile(myFile, 13).Tables(0)
        ' A row given only an empty first value is written as empty cells and reads back as a
        ' blank row, kept because the filled row added next follows it; values are compared as
        ' text, so unset cells and empty strings match.
        myTable.Rows.Add({""})
        myTable.Rows.Add({"1", "15.12.2026 10:00:00", "Anna", "61", "English", "Swedish", "2", "1", "0", "0", "1", "0", "0"})

        myOds.WriteODSstatistics(myTable, myFile)

        Dim myReadBack As DataTable = myOds.ReadOdsFile(myFile, 13).Tables(0)
        Assert.Equal(myTable.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray.Select(Function(v) v.ToString)), myReadBack.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray.Select(Function(v) v.ToString)))
    End Sub
End Class
