' Runs a vocabulary quiz over words read from an OpenDocument spreadsheet and logs each finished
' test to a second spreadsheet. ReadDataSourceFile turns the sheet into dtWords and dtWordTypes
' and fills the drop-downs; btnStartNewTest_Click validates the options and creates dtTestResult,
' and NextQuestion picks and appends each question. tbxAnswer_KeyPress grades answers with up to
' three wrong tries and letter hints, then KollaOmTestetÄrKlart updates the scores and, after the
' last question, writes the statistics file. Form fields hold the shared state, chiefly
' myTestCounter (the 1-based current question) and the score counters. A translate mode instead
' looks up lines typed in tbxQuestion.
Imports System.ComponentModel
Imports System.Globalization
Public Class frmMain
    ''' <summary>
    ''' Scratch row, reused to build dtWordTypes rows in ReadDataSourceFile and the new statistics
    ''' rows in KollaOmTestetÄrKlart.
    ''' </summary>
    Private myDataRow As DataRow = Nothing
    Private dtSpråk As DataTable = Nothing
    ''' <summary>
    ''' After ReadDataSourceFile this holds only word lines: one column per "* Name *" header,
    ''' including Type, plus OrgSheetRowNumber as the last column. Loops over language columns
    ''' therefore stop at Columns.Count - 2.
    ''' </summary>
    Private dtWords As DataTable = Nothing
    ''' <summary>
    ''' Rows are one blank row followed by one row per line between the type markers. Columns are
    ''' WordType, WordTypeName, then one per dtWords column except OrgSheetRowNumber.
    ''' </summary>
    Private dtWordTypes As DataTable ' Deklarerad här för att kunna skicka meddelande ang byta språk om man redan startat ett prov.
    ''' <summary>
    ''' One row per question asked. Index is 1-based and equals the row's position + 1, which is how
    ''' grid rows are mapped back to table rows throughout.
    ''' </summary>
    Private dtTestResult As DataTable = Nothing
    ''' <summary>
    ''' The statistics sheet as read, including its two header rows. It is written back whole after
    ''' each finished test, so those header rows must stay in it.
    ''' </summary>
    Private dtStatFile As DataTable = Nothing
    ''' <summary>
    ''' Display copy of dtStatFile without the two header rows. Its column names come from the
    ''' sheet's first row, and KollaOmTestetÄrKlart addresses columns by those names.
    ''' </summary>
    Private dtStatListOfTests As DataTable
    Private myBS As BindingSource
    Private bsStatListOfTests As BindingSource
    Private myDataSourceFilepath As String = ""
    Private myStatFilepath As String = ""
    Private myTooltipQ As New ToolTip
    Private myTooltipA As New ToolTip
    ''' <summary>
    ''' 1-based number of the current question; 0 means no test is running. Grid rows are reached as
    ''' myTestCounter - 1, and NextQuestion rolls the value back by one when it cannot find a word.
    ''' </summary>
    Private myTestCounter As Integer
    ''' <summary>
    ''' Set from tbxNumberOfQuestions when a test starts; Val giving 0 falls back to 10.
    ''' </summary>
    Private myTestNumberOfQuestions As Integer
    Private myTestRandomNumber As Integer = 0
    ''' <summary>
    ''' The sheet row number the user typed. myStartAtRowCounter is the matching dtWords index and
    ''' is advanced as sequential modes consume rows.
    ''' </summary>
    Private myStartAtRowNumber As Integer = 0
    Private myStartAtRowCounter As Integer = 0
    ''' <summary>
    ''' Set by the searches that match a sheet row number against OrgSheetRowNumber; a False result
    ''' means the row was removed while loading.
    ''' </summary>
    Private myFoundOrgSheetRowNumber As Boolean = False
    ''' <summary>
    ''' Current question and its hidden correct answer. tbxAnswer_KeyPress compares against myItemA
    ''' and builds the hint from it.
    ''' </summary>
    Private myItemQ, myItemA As String
    Private myTestStartTime As DateTime = Nothing
    Private myTimespan As TimeSpan
    ''' <summary>
    ''' Key chosen in ddlWordTypes; an empty key means no type filter. myTestCurrentWordFilterType
    ''' holds the Type of the last row read and is used only for the language labels.
    ''' </summary>
    Private myTestFilterType As String = ""
    Private myTestCurrentWordFilterType As String = ""
    ''' <summary>
    ''' Row indexes of the type markers and the column index of the English header, all found in
    ''' ReadDataSourceFile. A value of 0 means not found.
    ''' </summary>
    Private my_TYPE_START_row As Integer = 0
    Private my_TYPE_END_row As Integer = 0
    Private my_TYPE_ENGLISH_column As Integer = 0
    ''' <summary>
    ''' myTotalScore adds 1 for a first-try answer, 0.5 after one wrong try and 0.25 after two. WA1
    ''' to WA3 count how often each wrong-answer slot was used, skips included.
    ''' </summary>
    Private myScoreCorrectA As Integer
    Private myScoreTotallyWrong As Integer = 0
    Private mySkippedQuestion As Integer = 0
    Private myScoreWA1, myScoreWA2, myScoreWA3 As Integer
    Private myTotalScore As Double
    ''' <summary>
    ''' gbxQA geometry captured in frmMain_Load so that rbu_CheckedChanged can restore it after
    ''' translate mode.
    ''' </summary>
    Private Original_gbxQA_width As Integer
    Private Original_gbxQA_height As Integer
    Private Original_gbxQA_top As Integer
    ''' <summary>
    ''' When True, the Previous button is hidden, grid selection is cleared, and selecting a grid
    ''' row does not change the current question.
    ''' </summary>
    Private PreventGoingBackInTest As Boolean = True
    Private myDebugMode As Boolean = False
    '==============================================================
    'Sub PROGRAM START
    '==============================================================
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Outside debug mode the high-score and language grids are hidden, and the tests list is
        ' moved left and widened over their space; the + 8 covers the gap between the two grids.
        If myDebugMode = False Then
            lblStatListOfTests.Left = lblTopHighScores.Left
            dgvStatListOfTests.Width = dgvStatListOfTests.Width + dgvStatTopHighscore.Width + 8
            dgvStatListOfTests.Left = dgvStatTopHighscore.Left
            lblTopHighScores.Visible = False
            dgvStatTopHighscore.Visible = False
            lblStatLangs.Visible = False
            dgvStatLangs.Visible = False
        End If
        ' Captured before any mode switch can resize the group box.
        Original_gbxQA_width = gbxQA.Width
        Original_gbxQA_height = gbxQA.Height
        Original_gbxQA_top = gbxQA.Top
        ' Paths come from settings; the files are not read here but in frmMain_Shown, once the
        ' form is on screen.
        myDataSourceFilepath = Trim(My.Settings.FilePath)
        tbxDataSource.Text = myDataSourceFilepath
        tbxYourName.Text = Trim(My.Settings.YourName)
        myStatFilepath = Trim(My.Settings.StatFilePath)
        tbxStatSource.Text = myStatFilepath
        ' Adding to statistics can only be enabled when a statistics path is stored.
        If tbxStatSource.Text <> "" Then
            tbxStatSource.BackColor = Color.LightGreen
            cbxAddTestToStatistics.Enabled = True
        Else
            tbxStatSource.BackColor = Color.Yellow
            cbxAddTestToStatistics.Checked = False
            cbxAddTestToStatistics.Enabled = False
        End If
        gbxOptions.Enabled = False
        gbxQA.Enabled = False
        gbxQA2.Enabled = False
        lblNumberOfWordLines.Text = ""
        lblDataSource.Text = "Data source. Status: No data source loaded. Press ""Choose file"" button to load a .ods file."
        myTooltipQ.Active = False
        myTooltipA.Active = False
        If PreventGoingBackInTest Then btnPreviousQuestion.Visible = False
        ' Seeds Rnd, which NextQuestion uses for random word picks.
        Randomize()
        ' Reuses the cancel handler to put buttons, labels, scores and the timer into their idle
        ' state; it does not use its sender.
        btnCancelTest_Click("", e)

    End Sub

    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Loads automatically only on the first show, when the stored word file exists and neither
        ' table has been read yet.
        If System.IO.File.Exists(myDataSourceFilepath) And IsNothing(dtWords) And IsNothing(dtStatFile) And myDebugMode = False Then
            ' Statistics are read first. If they fail, only the statistics option is switched off,
            ' and the word file is still loaded.
            ReadStatFile()
            If IsNothing(dtStatFile) Then
                MsgBox("Failed to read file for statistics" & vbLf & vbLf & "Can not use statistics in program.", MsgBoxStyle.Critical)
                tbxStatSource.BackColor = Color.Yellow
                cbxAddTestToStatistics.Checked = False
                cbxAddTestToStatistics.Enabled = False
            End If
            ReadDataSourceFile()
            btnChooseFile.Focus()
        End If
    End Sub

    '==============================================================
    'Sub OM PROGRAMMET
    '==============================================================
    Private Sub OmIssusSpråkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OmIssusSpråkToolStripMenuItem.Click
        Dim myAboutForm As New frmAbout
        ' The modal dialog is disposed explicitly once it closes.
        myAboutForm.ShowDialog()
        myAboutForm.Dispose()
    End Sub
    '==============================================================

    '==============================================================
    'Sub avsluta programmet
    '==============================================================
    Private Sub AvslutaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AvslutaToolStripMenuItem.Click
        ' Application.Exit raises FormClosing for open forms, so myFormClosing still saves the
        ' settings.
        Application.Exit()
    End Sub
    '==============================================================

    '==============================================================
    'Sub globala programmets stängning
    '==============================================================
    Private Sub myFormClosing(sender As Object, e As EventArgs) Handles MyBase.FormClosing
        ' The lists only have items after a data file is loaded. Names are stored upper-cased, and
        ' SelectSavedLanguages compares them lower-cased, so case does not matter.
        If ddlQuestionLanguage.Items.Count > 0 Then
            My.Settings.QuestionLanguage = DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value.ToUpper
            My.Settings.AnswerLanguage = DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value.ToUpper
        End If
        My.Settings.YourName = tbxYourName.Text
        ' The text boxes are saved, not the fields. A cancelled file dialog that cleared a box
        ' therefore also clears the stored path.
        My.Settings.FilePath = tbxDataSource.Text
        My.Settings.StatFilePath = tbxStatSource.Text
        My.Settings.Save()
    End Sub
    '==============================================================

    '==============================================================
    Public Sub GLOBAL_Codefactor_AutoResize_DGV(ByRef myDGV As DataGridView)
        ' Sizes each visible column to the larger of its header width and its cell width. It does
        ' this by auto-sizing twice and reading the width after each pass. For example, a header
        ' needing 80 px and cells needing 120 px give 120 px.
        Dim myDataPreferredWidth As Integer = 0
        Dim myHeaderPreferredWidth As Integer = 0
        ' Adds 3 px of right padding to every cell before measuring, so the widths include it.
        myDGV.DefaultCellStyle.Padding = New Padding(0, 0, 3, 0)
        If myDGV.Columns.Count > 0 Then
            For i As Integer = 0 To myDGV.Columns.Count - 1
                If myDGV.Columns(i).Visible Then
                    ' calculate the column width based on the header contents
                    myDGV.AutoResizeColumn(i, DataGridViewAutoSizeColumnMode.ColumnHeader)
                    myHeaderPreferredWidth = myDGV.Columns(i).Width
                    ' calculate the column width based on the data in cells, excluding the header
                    myDGV.AutoResizeColumn(i, DataGridViewAutoSizeColumnMode.AllCellsExceptHeader)
                    myDataPreferredWidth = myDGV.Columns(i).Width

                    ' take the higher of the 2 values
                    If myHeaderPreferredWidth > myDataPreferredWidth Then
                        ' the header is the longest
                        myDGV.Columns(i).Width = myHeaderPreferredWidth
                    Else
                        ' the data is the longest
                        myDGV.Columns(i).Width = myDataPreferredWidth
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub btnChooseFile_Click(sender As Object, e As EventArgs) Handles btnChooseFile.Click
        ' A fresh dialog each time keeps no earlier filter or file name. The box turns yellow
        ' until ReadDataSourceFile succeeds and turns it green.
        OpenFileDialog1 = New OpenFileDialog
        tbxDataSource.BackColor = Color.Yellow
        Try
            With OpenFileDialog1
                .Filter = "OpenDocument Spreadsheet|*.ods"
                .InitialDirectory = ""
                .FileName = ""
                .CheckFileExists = True
                .Multiselect = False
                .Title = "Choose which Similar.ods file to use as data source"
            End With
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                myDataSourceFilepath = OpenFileDialog1.FileName
            Else
                myDataSourceFilepath = ""
                tbxDataSource.Text = ""
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & vbLf & ex.Source & vbLf & vbLf & ex.StackTrace, MsgBoxStyle.Critical, "Error")
            Exit Sub
        Finally

        End Try
        ' Reloading replaces dtWords and the drop-downs; the current choice of languages is then
        ' restored from settings.
        tbxDataSource.Text = myDataSourceFilepath
        ReadDataSourceFile()
        btnChooseFile.Focus()
    End Sub
    Private Sub btnChooseStatFile_Click(sender As Object, e As EventArgs) Handles btnChooseStatFile.Click
        ' Same dialog flow as btnChooseFile_Click, but for the statistics sheet.
        OpenFileDialog1 = New OpenFileDialog
        tbxStatSource.BackColor = Color.Yellow
        Try
            With OpenFileDialog1
                .Filter = "OpenDocument Spreadsheet|*.ods"
                .InitialDirectory = ""
                .FileName = ""
                .CheckFileExists = True
                .Multiselect = False
                .Title = "Choose which Statistics.ods file to use as file for statistics"
            End With
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                myStatFilepath = OpenFileDialog1.FileName
            Else
                myStatFilepath = ""
                tbxStatSource.Text = ""
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & vbLf & ex.Source & vbLf & vbLf & ex.StackTrace, MsgBoxStyle.Critical, "Error")
            Exit Sub
        Finally
        End Try
        tbxStatSource.Text = myStatFilepath
        ' The box turns green and the option is enabled only when ReadStatFile left dtStatFile
        ' set.
        If tbxStatSource.Text <> "" Then ReadStatFile()
        If tbxStatSource.Text <> "" And IsNothing(dtStatFile) = False Then
            tbxStatSource.BackColor = Color.LightGreen
            cbxAddTestToStatistics.Enabled = True
        Else
            cbxAddTestToStatistics.Checked = False
            cbxAddTestToStatistics.Enabled = False
        End If
    End Sub
    Private Sub ReadStatFile()
        ' Only the first table of the returned data set is used. On any exception dtStatFile
        ' becomes Nothing, which callers check to disable statistics.
        Dim our_read_class As OdsReadWrite.OdsReaderWriter = New OdsReadWrite.OdsReaderWriter
        Try
            dtStatFile = our_read_class.ReadOdsFile(myStatFilepath, 13).Tables(0)
        Catch ex As Exception
            dtStatFile = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
        dtStatFile.TableName = "dtStatFile"
        ' Rebuilds the statistics list and grid from the newly read table.
        UpdateStatistics()

    End Sub

    Private Sub UpdateStatistics()
        Dim i As Integer = 0
        Dim j As Integer

        ' The grid is bound to a copy so that the header rows can be removed from the display
        ' while dtStatFile keeps them for writing back.
        bsStatListOfTests = New BindingSource
        dtStatListOfTests = dtStatFile.Copy

        bsStatListOfTests.DataSource = dtStatListOfTests
        dgvStatListOfTests.DataSource = bsStatListOfTests
        dgvStatListOfTests.RowHeadersVisible = False
        ' The first sheet row holds the column titles. Each one is title-cased and becomes the
        ' column name in both tables, e.g. "DATE:" becomes "Date:", which is the name
        ' KollaOmTestetÄrKlart later writes to. Empty titles keep the default name.
        If dtStatListOfTests.Rows.Count > 0 And dtStatListOfTests.Columns.Count > 0 Then
            For j = 0 To dtStatListOfTests.Columns.Count - 1
                dgvStatListOfTests.Columns(j).HeaderText = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(dtStatListOfTests.Rows(0).Item(j).ToString.ToLower)
                If Len(dgvStatListOfTests.Columns(j).HeaderText) > 0 Then
                    dtStatListOfTests.Columns(j).ColumnName = dgvStatListOfTests.Columns(j).HeaderText
                    dtStatFile.Columns(j).ColumnName = dgvStatListOfTests.Columns(j).HeaderText
                End If
            Next
        End If
        ' Ensures at least two rows exist, so that the deletion of rows 0 and 1 below always has
        ' rows to remove; Rows.Add({""}) fills only the first column.
        If dtStatListOfTests.Rows.Count < 3 Then
            dtStatListOfTests.Rows.Add({""})
            dtStatListOfTests.Rows.Add({""})
        End If
        ' Data rows start at index 2. A row whose first cell is empty is deleted in both tables at
        ' the same index, which relies on the list being a row-for-row copy of dtStatFile.
        If dtStatListOfTests.Rows.Count > 2 Then
            i = 2
            Do Until i > dtStatListOfTests.Rows.Count - 1

                If dtStatListOfTests.Rows(i).Item(0).ToString <> "" Then

                Else
                    dtStatListOfTests.Rows(i).Delete()
                    If dtStatFile.Rows.Count > 2 Then
                        dtStatFile.Rows(i).Delete()
                    End If
                    i -= 1
                End If
                i += 1
            Loop
        End If

        ' Removes the two header rows from the display copy only.
        dtStatListOfTests.Rows(1).Delete()
        dtStatListOfTests.Rows(0).Delete()
        ' Commits the pending deletions; until then deleted rows still count in Rows.
        dtStatListOfTests.AcceptChanges()
        dtStatFile.AcceptChanges()
        System.Diagnostics.Debug.WriteLine("dtStatFile.rows.count: " & dtStatFile.Rows.Count.ToString)
        System.Diagnostics.Debug.WriteLine("dtStatListOfTests.rows.count: " & dtStatListOfTests.Rows.Count.ToString)
        GLOBAL_Codefactor_AutoResize_DGV(dgvStatListOfTests)
    End Sub
    '==============================================================
    'Sub motsvarar min läs( ) i Assembler
    '==============================================================
    Private Sub ReadDataSourceFile()
        ' Turns the raw sheet into dtWords in fixed order: load the first table, find the three
        ' marker rows in the first column, stamp sheet row numbers, keep only "* Name *" columns,
        ' build dtWordTypes, then remove header, overflow and marker rows. Each failure shows a
        ' message, re-enables Choose file and leaves the option boxes disabled.
        Dim myItem As String = ""
        Dim ds As DataSet
        Dim my_END_row As Integer = 0
        Dim myColumnCounter As Integer
        Dim my_TYPE_column As Integer = 0
        Dim i As Integer
        Dim myCountLanguages As Integer
        Dim myFirstRowString As String
        Dim myCantFIndErrorString As Boolean = False
        Dim our_read_class As OdsReadWrite.OdsReaderWriter = New OdsReadWrite.OdsReaderWriter
        If myDataSourceFilepath = "" Then
            MsgBox("Ingen fil vald!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Controls are disabled and repainted by hand because the read runs on the UI thread, so
        ' the status label changes would not otherwise show.
        btnChooseFile.Enabled = False : btnChooseFile.Refresh()
        gbxQA.Text = "" : gbxQA.Refresh()
        lblNumberOfWordLines.Text = "" : lblNumberOfWordLines.Refresh()
        gbxOptions.Enabled = False : gbxOptions.Refresh()
        gbxQA.Enabled = False : gbxQA.Refresh()
        gbxQA2.Enabled = False : gbxQA.Refresh()
        lblDataSource.Text = "Data source. Status: Opening and reading the .ods file" : lblDataSource.Refresh()

        Try
            ds = our_read_class.ReadOdsFile(myDataSourceFilepath, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            btnChooseFile.Enabled = True
            Exit Sub
        End Try

        ' Every check from here to the marker searches stops before dtWords is trimmed, so a
        ' failed load leaves the option boxes disabled.
        If ds.Tables.Count < 1 Then
            MsgBox("Could not find any tables!", MsgBoxStyle.Critical, "ERROR")
            btnChooseFile.Enabled = True
            Exit Sub
        End If

        dtWords = ds.Tables(0)
        ds.Dispose()

        If dtWords.Rows.Count < 1 Then
            MsgBox("Could not find any rows in the table!", MsgBoxStyle.Critical, "ERROR")
            btnChooseFile.Enabled = True
            Exit Sub
        End If
        If dtWords.Columns.Count < 1 Then
            MsgBox("Could not find any Columns in the table!", MsgBoxStyle.Critical, "ERROR")
            btnChooseFile.Enabled = True
            Exit Sub
        End If

        lblDataSource.Text = "Data source. Status: Locating (*PROGRAM END*)" : lblDataSource.Refresh()
        my_END_row = 0

        ' Compares each trimmed cell of the first column with the lower-cased marker text. A
        ' marker in row 0 is reported as missing, because 0 also means "not found".
        For i = 0 To dtWords.Rows.Count - 1
            myFirstRowString = Trim(dtWords.Rows(i).Item(0).ToString)
            If myFirstRowString = LCase("(*PROGRAM END*)") Then
                my_END_row = i
                Exit For
            End If
        Next

        If my_END_row = 0 Then
            MsgBox("Could not find (*PROGRAM END*) in column A", MsgBoxStyle.Critical, "ERROR")
            btnChooseFile.Enabled = True
            Exit Sub
        End If

        lblDataSource.Text = "Data source. Status: Locating (*TYPE START*)" : lblDataSource.Refresh()
        ' Same search for the start of the word-type block.
        my_TYPE_START_row = 0
        For i = 0 To dtWords.Rows.Count - 1
            myFirstRowString = Trim(dtWords.Rows(i).Item(0).ToString)
            If myFirstRowString = LCase("(*TYPE START*)") Then
                my_TYPE_START_row = i
                Exit For
            End If
        Next
        If my_TYPE_START_row = 0 Then
            MsgBox("Could not find (*TYPE START*) in column A", MsgBoxStyle.Critical, "ERROR")
            btnChooseFile.Enabled = True
            Exit Sub
        End If

        lblDataSource.Text = "Data source. Status: Locating (*TYPE END*)" : lblDataSource.Refresh()
        ' Same search for the end of the word-type block.
        my_TYPE_END_row = 0
        For i = 0 To dtWords.Rows.Count - 1
            myFirstRowString = Trim(dtWords.Rows(i).Item(0).ToString)
            If myFirstRowString = LCase("(*TYPE END*)") Then
                my_TYPE_END_row = i
                Exit For
            End If
        Next
        If my_TYPE_END_row = 0 Then
            MsgBox("Could not find (*TYPE END*) in column A", MsgBoxStyle.Critical, "ERROR")
            btnChooseFile.Enabled = True
            Exit Sub
        End If

        lblDataSource.Text = "Data source. Status: Adding column containing original row numbers" : lblDataSource.Refresh()
        ' Stamps each row above the end marker with its 1-based sheet row, e.g. index 9 becomes
        ' row 10, the number the user types in tbxStartingAtRow. Being the last column, it is
        ' never removed by the header loop below.
        dtWords.Columns.Add(New DataColumn("OrgSheetRowNumber", System.Type.GetType("System.Int32")))
        For i = 0 To my_END_row - 1
            dtWords.Rows(i).Item("OrgSheetRowNumber") = i + 1
        Next
        dtWords.AcceptChanges()
        lblDataSource.Text = "Data source. Status: Identifying language headers and removing other columns" : lblDataSource.Refresh()

        ' Walks the columns by index. A row-0 cell longer than 5 characters that starts with "* "
        ' and ends with " *" names its column, so "* English *" becomes "English". Any other
        ' column is removed and i steps back, since the next column moves into slot i. The last
        ' column is never removed.
        myColumnCounter = dtWords.Columns.Count
        i = 0
        myCountLanguages = 0
        Do Until i > dtWords.Columns.Count - 1

            If IsNothing(dtWords.Rows(0).Item(i)) Then
                myItem = ""
            Else
                myItem = Trim(dtWords.Rows(0).Item(i).ToString)
            End If

            If Len(myItem) > 5 Then
                If Strings.Left(myItem, 2) = "* " And Strings.Right(myItem, 2) = " *" Then
                    dtWords.Columns(i).ColumnName = Trim(Replace(myItem, "*", ""))
                    ' Remembers the English column, whose cells become the word-type names shown
                    ' in ddlWordTypes.
                    If dtWords.Columns(i).ColumnName.ToLower = "english" Then
                        my_TYPE_ENGLISH_column = i
                    End If
                    ' Every kept header except Type counts as a language; Type's index is kept for
                    ' building dtWordTypes.
                    If dtWords.Columns(i).ColumnName.ToLower <> "type" Then
                        myCountLanguages += 1
                    Else
                        my_TYPE_column = i
                    End If
                Else
                    If i = dtWords.Columns.Count - 1 Then
                        Exit Do
                    Else
                        If i < dtWords.Columns.Count - 1 Then
                            dtWords.Columns.RemoveAt(i)
                            dtWords.AcceptChanges()
                            i -= 1
                        End If
                    End If
                End If
            Else
                If i < dtWords.Columns.Count - 1 Then
                    dtWords.Columns.RemoveAt(i)
                    dtWords.AcceptChanges()
                    i -= 1
                End If
            End If


            i = i + 1
        Loop

        Dim myQstring As String = ""
        Dim myAstring As String = ""

        ' One string column per kept dtWords column except OrgSheetRowNumber, so each language can
        ' carry its own name for a word type.
        dtWordTypes = New DataTable
        dtWordTypes.Columns.Add(New DataColumn("WordType", System.Type.GetType("System.String")))
        dtWordTypes.Columns.Add(New DataColumn("WordTypeName", System.Type.GetType("System.String")))
        For i = 0 To dtWords.Columns.Count - 2
            dtWordTypes.Columns.Add(New DataColumn(dtWords.Columns(i).ColumnName, System.Type.GetType("System.String")))
        Next


        ' Builds types only when both markers exist in order and a Type column was found at an
        ' index above 0.
        If my_TYPE_START_row > 0 And my_TYPE_END_row > 0 And my_TYPE_END_row > my_TYPE_START_row And my_TYPE_column > 0 Then
            ' The leading blank row gives ddlWordTypes an empty key, which btnStartNewTest_Click
            ' reads as "no type filter".
            dtWordTypes.Rows.Add({"", ""})
            ' For a row with Type "NOUN", English "noun" and an empty Swedish cell, this gives
            ' WordType "Noun", WordTypeName "Noun", and "noun" in the Swedish column. The fallback
            ' uses the English text as read, not title-cased.
            For i = my_TYPE_START_row + 1 To my_TYPE_END_row - 1 'Går genom alla rader som är mellan rad (*TYPE START*) och (*TYPE END*)
                If IsDBNull(dtWords.Rows(i).Item(my_TYPE_column)) = False Then
                    myQstring = dtWords.Rows(i).Item(my_TYPE_column)
                Else
                    myQstring = ""
                End If
                If IsDBNull(dtWords.Rows(i).Item(my_TYPE_ENGLISH_column)) = False Then
                    myAstring = dtWords.Rows(i).Item(my_TYPE_ENGLISH_column)
                Else
                    myAstring = ""
                End If

                myDataRow = dtWordTypes.NewRow
                myDataRow.Item("WordType") = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(myQstring.ToLower)
                myDataRow.Item("WordTypeName") = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(myAstring.ToLower)

                For myk = 0 To dtWords.Columns.Count - 2
                    ' Empty cells in these rows are set to "" in dtWords itself, so the ToString
                    ' test below sees text instead of DBNull.
                    If IsDBNull(dtWords.Rows(i).Item(dtWords.Columns(myk).ColumnName)) Then
                        dtWords.Rows(i).Item(dtWords.Columns(myk).ColumnName) = ""
                    End If
                    If dtWords.Rows(i).Item(dtWords.Columns(myk).ColumnName).ToString = "" Then
                        myDataRow.Item(dtWords.Columns(myk).ColumnName) = myAstring
                    Else
                        myDataRow.Item(dtWords.Columns(myk).ColumnName) = dtWords.Rows(i).Item(dtWords.Columns(myk).ColumnName)
                    End If
                Next
                dtWordTypes.Rows.Add(myDataRow)

            Next
        End If

        lblDataSource.Text = "Status: (*PROGRAM END*) found at row " & (my_END_row + 1).ToString & ". Removing overflow rows."
        lblDataSource.Refresh()

        ' Drops the header row, then trims from the bottom until at most my_END_row rows remain.
        ' For example, with the end marker at index 50 of 80 rows, removing the header leaves 79
        ' rows with the marker at 49; trimming stops at 50 rows, indexes 0 to 49.
        dtWords.Rows.RemoveAt(0)
        Do
            dtWords.Rows.RemoveAt(dtWords.Rows.Count - 1)
        Loop Until dtWords.Rows.Count < my_END_row + 1

        i = 0

        ' Removes rows whose first remaining cell is empty or wrapped in "(*" and "*)". VB's And
        ' binds tighter than Or, so a row matches when it is empty or carries both ends. After a
        ' removal i steps back to recheck the same index.
        Do
            myItem = Trim(dtWords.Rows(i).Item(0).ToString)

            If myItem = "" Or Strings.Left(myItem, 2) = "(*" And Strings.Right(myItem, 2) = "*)" Then
                dtWords.Rows.RemoveAt(i)
                i = i - 1
            End If
            i = i + 1

        Loop Until dtWords.Rows.Count <= i

        dtWords.AcceptChanges()

        ' In debug mode the cleaned word table is shown in the grid for inspection.
        If myDebugMode Then
            lblDataSource.Text = "Data source. Status: Binding to Datagridview" : lblDataSource.Refresh()
            myBS = New BindingSource
            myBS.DataSource = dtWords
            dgvTabellen.DataSource = myBS

            GLOBAL_Codefactor_AutoResize_DGV(dgvTabellen)
        End If

        lblDataSource.Text = "Data source: "

        tbxDataSource.BackColor = Color.LightGreen
        lblDataSource.Refresh()

        ' Counts the non-empty cells in every column except OrgSheetRowNumber, Type included, for
        ' the "in total" figure.
        i = 0
        For j As Integer = 0 To dtWords.Columns.Count - 2
            For n As Integer = 0 To dtWords.Rows.Count - 1
                If IsDBNull(dtWords.Rows(n).Item(j)) = False Then
                    If dtWords.Rows(n).Item(j) <> "" Then i = i + 1
                End If
            Next
        Next

        lblNumberOfWordLines.Text = "Identified languages: " & myCountLanguages.ToString & "     Word lines found: " & dtWords.Rows.Count.ToString & " (" & i.ToString & " in total)"
        ' The path is saved as soon as it loads successfully, not only on closing.
        My.Settings.FilePath = myDataSourceFilepath
        My.Settings.Save()
        ' The lists must be filled before SelectSavedLanguages searches them.
        FyllDDLs()
        SelectSavedLanguages()
        btnChooseFile.Enabled = True
        gbxOptions.Enabled = True
        gbxQA.Enabled = True
        gbxQA2.Enabled = True

    End Sub

    Private Sub FyllDDLs()
        ' The language list is built from the column names minus Type and sorted alphabetically.
        ' Keys are the 1-based positions after sorting and values the title-cased names. Each
        ' drop-down gets its own BindingSource, so the question and answer selections are
        ' independent.
        Dim myDict As New Dictionary(Of String, String)
        Dim myLangID As Integer = 0
        Dim myListOfLanguages As DataTable

        If dtWords.Rows.Count > 0 And dtWords.Columns.Count > 1 Then
            myListOfLanguages = New DataTable
            myListOfLanguages.Columns.Add(New DataColumn("SpråkNamn", System.Type.GetType("System.String")))
            For myI As Integer = 0 To dtWords.Columns.Count - 2 'Skippa ", type" columnen overst.
                If dtWords.Columns(myI).ColumnName.ToLower <> "type" Then
                    ' Title-casing only changes the display; DataTable column lookups ignore case,
                    ' so "ENGLISH" shown as "English" still finds its column.
                    myListOfLanguages.Rows.Add({CultureInfo.CurrentCulture.TextInfo.ToTitleCase(dtWords.Columns(myI).ColumnName.ToLower)})
                Else
                    myLangID = myI
                End If
            Next
            Dim myDV As New DataView(myListOfLanguages)
            myDV.Sort = "SpråkNamn ASC"
            myListOfLanguages = myDV.ToTable

            For myI As Integer = 0 To myListOfLanguages.Rows.Count - 1
                myDict.Add(myI + 1, myListOfLanguages.Rows(myI).Item(0))
            Next
            ddlQuestionLanguage.DataSource = New BindingSource(myDict, Nothing)
            ddlQuestionLanguage.DisplayMember = "Value"
            ddlQuestionLanguage.ValueMember = "Key"

            ddlAnswerLanguage.DataSource = New BindingSource(myDict, Nothing)
            ddlAnswerLanguage.DisplayMember = "Value"
            ddlAnswerLanguage.ValueMember = "Key"

            myDict.Clear()
            ' Word types are keyed by WordType. Two type rows with the same Type text make
            ' Dictionary.Add throw.
            If dtWordTypes.Rows.Count > 0 Then
                For myI As Integer = 0 To dtWordTypes.Rows.Count - 1
                    myDict.Add(dtWordTypes.Rows(myI).Item("WordType"), dtWordTypes.Rows(myI).Item("WordTypeName"))
                Next
                ddlWordTypes.DataSource = New BindingSource(myDict, Nothing)
                ddlWordTypes.DisplayMember = "Value"
                ddlWordTypes.ValueMember = "Key"
            Else
                ddlWordTypes.DataSource = Nothing
                ddlWordTypes.Items.Clear()
            End If
        Else
            ddlQuestionLanguage.Items.Clear()
            ddlAnswerLanguage.Items.Clear()
            ddlWordTypes.Items.Clear()
        End If
    End Sub

    Private Sub SelectSavedLanguages()
        ' Selects the languages stored on closing, comparing display names case-insensitively.
        ' When no item matches, that list's selection is left as it is.
        Dim myQuestionIndex As Integer
        Dim myAnswerIndex As Integer
        If ddlQuestionLanguage.Items.Count > 0 And ddlAnswerLanguage.Items.Count > 0 Then
            For myQuestionIndex = 0 To ddlQuestionLanguage.Items.Count - 1
                If LCase(DirectCast(ddlQuestionLanguage.Items(myQuestionIndex), KeyValuePair(Of String, String)).Value) = LCase(My.Settings.QuestionLanguage) Then
                    ddlQuestionLanguage.SelectedIndex = myQuestionIndex
                    Exit For
                End If
            Next
            For myAnswerIndex = 0 To ddlAnswerLanguage.Items.Count - 1
                If LCase(DirectCast(ddlAnswerLanguage.Items(myAnswerIndex), KeyValuePair(Of String, String)).Value) = LCase(My.Settings.AnswerLanguage) Then
                    ddlAnswerLanguage.SelectedIndex = myAnswerIndex
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click
        Dim QSuffix As String
        Dim ASuffix As String
        Dim myTestRandomNumber As Integer
        Dim myLangstruct As KeyValuePair(Of String, String)
    End Sub

    Private Sub tbxQuestion_TextChanged(sender As Object, e As EventArgs) Handles tbxQuestion.TextChanged
        Dim myText As String = Trim(tbxQuestion.Text.ToLower)
        Dim found As Boolean
        Dim myFoundWord As DataRow
        Dim StrSök As KeyValuePair(Of String, String)
        Dim auto_correct As Boolean
        Dim myColor As Color

    End Sub

    Private Sub ddlQuestionLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlQuestionLanguage.SelectedIndexChanged

        If ddlQuestionLanguage.SelectedIndex >= 0 And Trim(tbxQuestion.Text) <> "" Then

        End If

    End Sub

    Private Sub ddlAnswerLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlAnswerLanguage.SelectedIndexChanged

        If ddlAnswerLanguage.SelectedIndex >= 0 And Trim(tbxQuestion.Text) <> "" Then

        End If
    End Sub

    Private Sub btnStartNewTest_Click(sender As Object, e As EventArgs) Handles btnStartNewTest.Click
        ' Checks the options in order and stops at the first problem, then creates the result
        ' table and asks the first question.
        Dim filterTypeCounter As Integer = 0
        ' Resets to idle first, so any failed check below leaves the form ready for another
        ' attempt.
        btnCancelTest_Click("", e)
        ' Val reads a leading number, so "7x" gives 7 and "abc" gives 0, which becomes 10.
        myTestNumberOfQuestions = Val(tbxNumberOfQuestions.Text)
        If myTestNumberOfQuestions = 0 Then myTestNumberOfQuestions = 10
        If cbxAddTestToStatistics.Checked And Trim(tbxYourName.Text) = "" Then
            MsgBox("Please enter your name for the statistics!", MsgBoxStyle.Exclamation, "Can not start test")
            Exit Sub
        End If
        ' At least one selection mode must be ticked; NextQuestion combines whichever are on.
        If cbxChooseWordsRandomly.Checked = False And cbxOnlyWordsStartingWith.Checked = False And cbxStartingAtRow.Checked = False Then
            MsgBox("At least one of the option checkboxes has to be selected!", MsgBoxStyle.Exclamation, "Can not start test")
            Exit Sub
        End If

        myStartAtRowCounter = 0
        ' The prefix is trimmed in the box itself, because NextQuestion compares against the box
        ' text.
        tbxOnlyWordsStartingWith.Text = Trim(tbxOnlyWordsStartingWith.Text)
        If cbxOnlyWordsStartingWith.Checked = True And Trim(tbxOnlyWordsStartingWith.Text) = "" Then
            MsgBox("Only words starting with what?", MsgBoxStyle.Exclamation, "Can not start test")
            Exit Sub
        End If

        ' The start row must be at least 1 and must leave room for the questions. With a last
        ' sheet row of 500 and 10 questions, anything above 500 - 10 - 2 = 488 is refused. The
        ' typed number is then located through OrgSheetRowNumber, since removed header, marker and
        ' empty rows leave gaps.
        If cbxStartingAtRow.Checked Then
            If Val(Trim(tbxStartingAtRow.Text)) < 1 Then
                MsgBox("Starting at what row?", MsgBoxStyle.Exclamation, "Can not start test")
                Exit Sub
            End If
            If Val(Trim(tbxStartingAtRow.Text)) > Val(dtWords.Rows(dtWords.Rows.Count - 1).Item("OrgSheetRowNumber")) Then
                MsgBox("Starting row number is higher than number of rows in the .ods-file.", MsgBoxStyle.Exclamation, "Can not start test")
                Exit Sub
            End If
            If Val(Trim(tbxStartingAtRow.Text)) > Val(dtWords.Rows(dtWords.Rows.Count - 1).Item("OrgSheetRowNumber")) - myTestNumberOfQuestions - 2 Then
                MsgBox("Starting row number is higher than number of rows in the .ods-file minus number of questions.", MsgBoxStyle.Exclamation, "Can not start test")
                Exit Sub
            End If

            myStartAtRowNumber = Val(Trim(tbxStartingAtRow.Text))
            myFoundOrgSheetRowNumber = False
            For i As Integer = 0 To dtWords.Rows.Count - 1
                If CInt(dtWords.Rows(i).Item("OrgSheetRowNumber")) = myStartAtRowNumber Then
                    myStartAtRowCounter = i
                    myFoundOrgSheetRowNumber = True
                    Exit For
                End If
            Next
            If myFoundOrgSheetRowNumber = False Then
                MsgBox("Can not find the row number!", MsgBoxStyle.Exclamation, "Can not start test")
                Exit Sub
            End If
        End If

        ' The blank first entry of ddlWordTypes gives an empty key, which disables the type
        ' filter.
        myTestFilterType = Trim(CType(ddlWordTypes.SelectedItem, KeyValuePair(Of String, String)).Key)


        filterTypeCounter = 0

        ' Counts rows of the chosen type; this requires a column named Type. With a filter set,
        ' asking for 10 questions when only 6 rows are verbs is refused.
        For i As Integer = 0 To dtWords.Rows.Count - 1
            If dtWords.Rows(i).Item("Type").ToString.ToLower = myTestFilterType.ToLower Then
                filterTypeCounter += 1
            End If
        Next

        If myTestNumberOfQuestions > filterTypeCounter And myTestFilterType <> "" Then
            MsgBox("There are more questions (" & myTestNumberOfQuestions.ToString & ") than number of " & Trim(CType(ddlWordTypes.SelectedItem, KeyValuePair(Of String, String)).Value) & " word types (" & filterTypeCounter.ToString & ")" & "", MsgBoxStyle.Exclamation, "Can not start test")
            Exit Sub
        End If

        btnCancelTest.Visible = True
        btnNextQuestion.Visible = True

        ' HiddenCorrectAnswer holds the answer but is hidden in the grid; it is copied into
        ' CorrectAnswer when a question is skipped or failed three times.
        dtTestResult = New DataTable
        dtTestResult.Columns.Add(New DataColumn("Index", System.Type.GetType("System.Int32")))
        dtTestResult.Columns.Add(New DataColumn("Question", System.Type.GetType("System.String")))
        dtTestResult.Columns.Add(New DataColumn("Answer", System.Type.GetType("System.String")))
        dtTestResult.Columns.Add(New DataColumn("WrongAnswer1", System.Type.GetType("System.String")))
        dtTestResult.Columns.Add(New DataColumn("WrongAnswer2", System.Type.GetType("System.String")))
        dtTestResult.Columns.Add(New DataColumn("WrongAnswer3", System.Type.GetType("System.String")))
        dtTestResult.Columns.Add(New DataColumn("CorrectAnswer", System.Type.GetType("System.String")))
        dtTestResult.Columns.Add(New DataColumn("HiddenCorrectAnswer", System.Type.GetType("System.String")))

        btnStartNewTest.Enabled = False
        btnCancelTest.Enabled = True
        gbxOptions.Enabled = False
        lblAnswerHint.Text = ""
        myTestCounter = 0

        ' The grid now shows the results, replacing any debug view of the word table.
        myBS = New BindingSource
        myBS.DataSource = dtTestResult
        dgvTabellen.DataSource = myBS

        dgvTabellen.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        dgvTabellen.Columns("Index").HeaderText = "Nr"
        dgvTabellen.Columns("HiddenCorrectAnswer").Visible = False
        dgvTabellen.Columns("Answer").HeaderText = "Your Correct Answer"
        dgvTabellen.Columns("WrongAnswer1").HeaderText = "Wrong answer 1"
        dgvTabellen.Columns("WrongAnswer2").HeaderText = "Wrong answer 2"
        dgvTabellen.Columns("WrongAnswer3").HeaderText = "Wrong answer 3"
        dgvTabellen.Columns("CorrectAnswer").HeaderText = "Correct Answer"

        TabControl1.SelectedIndex = 0

        ' The start time drives Timer1_Tick and becomes the Date written to statistics.
        myTestStartTime = Now
        Timer1.Start()
        btnNextQuestion.Enabled = True
        NextQuestion()

    End Sub

    Private Sub btnCancelTest_Click(sender As Object, e As EventArgs) Handles btnCancelTest.Click
        ' Puts the form into its idle state. It also runs from frmMain_Load and at each test
        ' start. dtTestResult itself is left as it is, but the grid is unbound from it.
        myTestCounter = 0
        btnStartNewTest.Enabled = True
        btnCancelTest.Enabled = False
        btnPreviousQuestion.Enabled = False
        btnNextQuestion.Enabled = False
        gbxOptions.Enabled = True
        lblAnswerHint.Text = ""
        UpdateTestProgress()
        btnCancelTest.Text = "Cancel test"
        tbxAnswer.ReadOnly = False
        tbxQuestion.Text = ""
        tbxAnswer.Text = ""
        dgvTabellen.DataSource = Nothing

        lblTestTotalScore.Text = ""
        lblScoreCorrectA.Text = ""
        lblScoreWA1.Text = ""
        lblScoreWA2.Text = ""
        lblScoreWA3.Text = ""
        myTotalScore = 0
        myScoreCorrectA = 0
        myScoreTotallyWrong = 0
        myScoreWA1 = 0
        myScoreWA2 = 0
        myScoreWA3 = 0
        mySkippedQuestion = 0
        Timer1.Stop()
        lblTestStartedAtTime.Text = ""
        lblTestDuration.Text = ""
        btnCancelTest.Visible = False
        btnNextQuestion.Visible = False
    End Sub

    Private Sub btnPreviousQuestion_Click(sender As Object, e As EventArgs) Handles btnPreviousQuestion.Click
        ' Reachable only when PreventGoingBackInTest is False, since the button is hidden
        ' otherwise. UpdateTestResultDGV moves the current cell to the earlier row before
        ' dgvTabellen_EnAnnanRadValdes reads it back.
        myTestCounter -= 1
        If myTestCounter < 2 Then btnPreviousQuestion.Enabled = False
        btnNextQuestion.Enabled = True
        UpdateTestProgress()
        UpdateTestResultDGV()
        dgvTabellen_EnAnnanRadValdes()
    End Sub

    Private Sub btnNextQuestion_Click(sender As Object, e As EventArgs) Handles btnNextQuestion.Click
        ' Skipping fills every empty wrong-answer slot with "[ SKIPPED ]", counts each in WA1 to
        ' WA3, and reveals the answer. The table row is found through the grid row's Index:
        ' myTestCounter 3 reads grid row 2, and Index 3 gives table row 2.
        If dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer1") = "" Then
            dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer1") = "[ SKIPPED ]"
            myScoreWA1 += 1
        End If
        If dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer2") = "" Then
            dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer2") = "[ SKIPPED ]"
            myScoreWA2 += 1
        End If
        If dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer3") = "" Then
            dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer3") = "[ SKIPPED ]"
            myScoreWA3 += 1
        End If

        dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("CorrectAnswer") = "" & dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("HiddenCorrectAnswer")
        ' All three slots are now filled, so KollaOmTestetÄrKlart treats a skipped last question
        ' as finished.
        mySkippedQuestion += 1
        KollaOmTestetÄrKlart()

        NextQuestion()

    End Sub

    Private Sub NextQuestion()
        ' Advances to the next question. Next is disabled at the last question, and Previous is
        ' enabled from question 2 on.
        myTestCounter += 1
        If myTestCounter >= myTestNumberOfQuestions Then btnNextQuestion.Enabled = False
        If myTestCounter > 1 Then btnPreviousQuestion.Enabled = True Else btnPreviousQuestion.Enabled = False
        ' The computed Next state is stored, and the button is disabled and repainted during the
        ' search so it cannot be clicked again, then restored at the end.
        Dim myStoredNextStatus As Boolean = btnNextQuestion.Enabled
        btnNextQuestion.Enabled = False
        btnNextQuestion.Refresh()
        Dim myNewRow As DataRow

        ' The question already exists after going back, so its stored text and answer are shown
        ' instead of drawing a new word.
        If dtTestResult.Rows.Count >= myTestCounter Then
            dgvTabellen.CurrentCell = dgvTabellen.Rows(myTestCounter - 1).Cells(0)
            myItemQ = dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Question")
            myItemA = dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("HiddenCorrectAnswer")
            tbxQuestion.Text = myItemQ
        Else

            ' Each pass starts with no question, and every mode or filter that rejects the row
            ' blanks myItemQ again, which forces another pass.
            Dim myLoopCounter As Integer = 0
            Do
                myItemQ = ""

                If cbxChooseWordsRandomly.Checked Then

                    If cbxStartingAtRow.Checked Then
                        Do
                            ' Draws a value from Ceiling(Rnd * (last sheet row -
                            ' myStartAtRowCounter)) + 1, then adds myStartAtRowCounter. For
                            ' example, last row 500 and counter 40 give 41..501 (41 only when Rnd
                            ' returns 0). The value is matched against OrgSheetRowNumber and becomes
                            ' that row's index + 1, since the call below subtracts 1. The draw
                            ' repeats when that row was removed.
                            myTestRandomNumber = CInt(Math.Ceiling(Rnd() * (Val(dtWords.Rows(dtWords.Rows.Count - 1).Item("OrgSheetRowNumber")) - myStartAtRowCounter))) + 1
                            myTestRandomNumber += myStartAtRowCounter
                            myFoundOrgSheetRowNumber = False
                            For i As Integer = 0 To dtWords.Rows.Count - 1
                                If CInt(dtWords.Rows(i).Item("OrgSheetRowNumber")) = myTestRandomNumber Then
                                    myTestRandomNumber = i + 1
                                    myFoundOrgSheetRowNumber = True
                                    Exit For
                                End If
                            Next

                        Loop While myFoundOrgSheetRowNumber = False

                    Else
                        ' Ceiling(Rnd * Count) turns into a row position. With 200 rows and Rnd
                        ' 0.4567 this is 91.34, which becomes 92, and the call below uses index
                        ' 91.
                        myTestRandomNumber = Math.Ceiling(Rnd() * dtWords.Rows.Count)
                    End If
                    ' Fills both fields from the row and blanks the question when the row fails
                    ' the type filter or has no answer.
                    CheckForDBnull_And_if_there_is_an_answer(myItemQ, myItemA, myTestRandomNumber - 1)
                End If
                ' Sequential mode steps through rows from the start row. Running past the end
                ' rolls the counter back, so the missing question is not counted.
                If cbxChooseWordsRandomly.Checked = False And cbxStartingAtRow.Checked Then
                    If myStartAtRowCounter >= dtWords.Rows.Count Then
                        MsgBox("The next row number is greater than number of rows in the spreadsheet!", MsgBoxStyle.Critical, "ERROR")
                        myTestCounter -= 1
                        Exit Sub
                    End If
                    CheckForDBnull_And_if_there_is_an_answer(myItemQ, myItemA, myStartAtRowCounter)
                    myStartAtRowCounter += 1
                End If
                ' When no earlier mode supplied a word, this mode reads rows in sequence itself,
                ' sharing myStartAtRowCounter. The raw cell text is then compared with the
                ' lower-cased prefix, so "Ab" typed in the box becomes "ab" and matches "abandon".
                If cbxOnlyWordsStartingWith.Checked Then
                    If myItemQ = "" Then
                        If myStartAtRowCounter >= dtWords.Rows.Count Then
                            MsgBox("We have run out of rows to find new matching words with the options!", MsgBoxStyle.Critical, "ERROR")
                            myTestCounter -= 1
                            Exit Sub
                        End If
                        CheckForDBnull_And_if_there_is_an_answer(myItemQ, myItemA, myStartAtRowCounter)
                        myStartAtRowCounter += 1
                    End If
                    If Strings.Left(myItemQ, Len(tbxOnlyWordsStartingWith.Text)) <> tbxOnlyWordsStartingWith.Text.ToLower Then myItemQ = ""
                End If
                ' Rejects words already asked, so the loop draws again.
                If CheckIfFoundItemExistsInTestResult(myItemQ) Then myItemQ = ""
                myLoopCounter += 1
            Loop Until myItemQ <> "" Or myLoopCounter > 10000
            If myItemQ = "" Then
                MsgBox("Can't find any new words with current options that does not already exist in the test result or in the spreadsheet. Have tried 10.000 times!", MsgBoxStyle.Exclamation)
                myTestCounter -= 1
                Exit Sub
            End If

            ' Title-casing changes only the display, because grading compares both sides
            ' lower-cased.
            myItemQ = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(myItemQ) 'Versal på alla ord
            myItemA = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(myItemA) 'Versal på alla ord

            'lägg till test row till dgv och dtTestResult
            tbxQuestion.Text = myItemQ

            ' Index is set to myTestCounter and rows are only ever appended, so Index - 1 equals
            ' the row's position in dtTestResult.
            myNewRow = dtTestResult.NewRow
            myNewRow.Item("Index") = myTestCounter
            myNewRow.Item("Question") = myItemQ
            myNewRow.Item("HiddenCorrectAnswer") = myItemA
            myNewRow.Item("Answer") = ""
            myNewRow.Item("WrongAnswer1") = ""
            myNewRow.Item("WrongAnswer2") = ""
            myNewRow.Item("WrongAnswer3") = ""
            myNewRow.Item("CorrectAnswer") = ""
            dtTestResult.Rows.Add(myNewRow)
        End If

        UpdateTestResultDGV()
        UpdateTestProgress()
        tbxAnswer.Text = ""
        tbxAnswer.Focus()
        lblAnswerHint.Text = ""
        btnNextQuestion.Enabled = myStoredNextStatus
        btnNextQuestion.Refresh()
        ' Re-applies the row colours after the change.
        dgvTabellen_Sorted("", New EventArgs)
    End Sub

    Private Sub CheckForDBnull_And_if_there_is_an_answer(ByRef myItemQ As String, ByRef myItemA As String, myDataTableRowIndex As Integer)

        ' Reads the question and answer from the columns named by the two drop-downs. An index
        ' past the end blanks both. The type filter and an empty answer each blank the question,
        ' which NextQuestion treats as a miss. The ByRef parameters receive the form fields, so
        ' those are filled directly.
        If myDataTableRowIndex > dtWords.Rows.Count - 1 Then
            myItemQ = "" : myItemA = "" : Exit Sub
        End If

        If IsDBNull(dtWords.Rows(myDataTableRowIndex).Item(DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value)) Then
            myItemQ = ""
        Else
            myItemQ = Trim(dtWords.Rows(myDataTableRowIndex).Item(DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value))
            ' Recorded even when the type filter then rejects the row; UpdateTestProgress uses it
            ' for the labels.
            myTestCurrentWordFilterType = Trim(dtWords.Rows(myDataTableRowIndex).Item("type").ToString)
            If myTestFilterType <> "" Then
                If Trim(dtWords.Rows(myDataTableRowIndex).Item("Type").ToString).ToLower <> myTestFilterType.ToLower Then myItemQ = ""
            End If
        End If
        If IsDBNull(dtWords.Rows(myDataTableRowIndex).Item(DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value)) Then
            myItemA = ""
        Else
            myItemA = Trim(dtWords.Rows(myDataTableRowIndex).Item(DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value))
        End If
        If myItemA = "" Then myItemQ = ""
    End Sub

    Private Function CheckIfFoundItemExistsInTestResult(ByVal myFoundItem As String) As Boolean
        ' We need to verify that the word found doesn't already exist in the test result
        If dtTestResult.Rows.Count > 0 And myFoundItem <> "" Then
            ' Each stored question is lower-cased before comparing it with the candidate exactly
            ' as passed. An empty candidate or an empty table returns False.
            For i As Integer = 0 To dtTestResult.Rows.Count - 1
                If LCase(dtTestResult.Rows(i).Item("Question")) = myFoundItem Then Return True
            Next
        End If
        Return False
    End Function

    Private Sub UpdateTestProgress()

        ' Shows e.g. "Question 3 of 10". The language labels get the current word's type name in
        ' each language, taken from the dtWordTypes row whose WordType matches the Type of the
        ' last row read.
        Dim myAnswerLang As String = ""
        Dim myQuestionLang As String = ""
        If myTestCounter = 0 Then lblTestProgress.Text = "" Else lblTestProgress.Text = "Question " & myTestCounter.ToString & " of " & myTestNumberOfQuestions.ToString
        lblTestProgress.BackColor = Nothing
        If IsNothing(dtWordTypes) = False Then
            If dtWordTypes.Rows.Count > 0 Then
                For i As Integer = 0 To dtWordTypes.Rows.Count - 1
                    If dtWordTypes.Rows(i).Item("WordType").ToString.ToLower = myTestCurrentWordFilterType.ToLower Then
                        myQuestionLang = " (" + dtWordTypes.Rows(i).Item(DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value) + ")"
                        myAnswerLang = " (" + dtWordTypes.Rows(i).Item(DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value) + ")"
                    End If
                Next
            End If
            lblQuestion.Text = DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value & " question" & myQuestionLang
            lblAnswer.Text = DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value & " answer" & myAnswerLang
        End If

        If IsNothing(dgvTabellen) = False Then
            ' With going back prevented, the selection is cleared, so the block below finds no
            ' selected row and changes nothing.
            If PreventGoingBackInTest Then dgvTabellen.ClearSelection()
            If dgvTabellen.SelectedRows.Count > 0 Then
                If dgvTabellen.SelectedRows(0).DataBoundItem("Answer") = "" Then
                    tbxAnswer.ReadOnly = False
                Else
                    If PreventGoingBackInTest = False Then tbxAnswer.Text = dgvTabellen.SelectedRows(0).DataBoundItem("Answer")
                End If
            End If
        End If
    End Sub

    Private Sub UpdateTestResultDGV()

        ' Columns are resized first, then the grid selects and scrolls to the current question's
        ' row.
        GLOBAL_Codefactor_AutoResize_DGV(dgvTabellen)

        If myTestCounter > 0 Then
            dgvTabellen.CurrentCell = dgvTabellen.Rows(myTestCounter - 1).Cells(0)
            dgvTabellen.FirstDisplayedScrollingRowIndex = myTestCounter - 1
        End If

    End Sub

    Private Sub dgvTabellen_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvTabellen.CellMouseClick
        ' Header clicks have a row index of -1 and are ignored.
        If e.RowIndex >= 0 Then dgvTabellen_EnAnnanRadValdes()
    End Sub

    Private Sub dgvTabellen_KeyUp(sender As Object, e As KeyEventArgs) Handles dgvTabellen.KeyUp
        ' KeyUp comes after the arrow key has moved the selection, so the newly selected row is
        ' read.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then dgvTabellen_EnAnnanRadValdes()
    End Sub

    Private Sub dgvTabellen_EnAnnanRadValdes()
        ' With going back allowed, the selected row becomes the current question: the counter
        ' comes from its Index, and the question and hidden answer are reloaded. Otherwise only
        ' the labels and buttons are refreshed.
        If dgvTabellen.Rows.Count < 1 Then Exit Sub
        If PreventGoingBackInTest = False Then
            myTestCounter = dgvTabellen.SelectedRows(0).DataBoundItem("Index")
            myItemQ = dgvTabellen.SelectedRows(0).DataBoundItem("Question")
            myItemA = dgvTabellen.SelectedRows(0).DataBoundItem("HiddenCorrectAnswer")
            tbxQuestion.Text = myItemQ
        End If
        UpdateTestProgress()
        If myTestCounter > 1 Then btnPreviousQuestion.Enabled = True Else btnPreviousQuestion.Enabled = False
        If myTestCounter >= myTestNumberOfQuestions Then btnNextQuestion.Enabled = False Else btnNextQuestion.Enabled = True
        tbxAnswer.Text = ""
        tbxAnswer.Focus()
        lblAnswerHint.Text = ""

    End Sub

    Private Sub dgvTabellen_Sorted(sender As Object, e As EventArgs) Handles dgvTabellen.Sorted
        ' Called directly after every change, not only after sorting. The Question cell turns
        ' green when answered with no wrong tries, stays uncoloured when untouched, turns coral
        ' when wrong tries exist, and turns yellow when answered after wrong tries. Grid row i is
        ' paired with table row i.
        If dgvTabellen.Rows.Count > 0 Then
            For i As Integer = 0 To dgvTabellen.Rows.Count - 1
                If dtTestResult.Rows(i).Item("Answer") <> "" And dtTestResult.Rows(i).Item("WrongAnswer1") = "" And dtTestResult.Rows(i).Item("WrongAnswer2") = "" And dtTestResult.Rows(i).Item("WrongAnswer3") = "" Then
                    dgvTabellen.Rows(i).Cells("Question").Style.BackColor = Color.LightGreen
                Else
                    If dtTestResult.Rows(i).Item("WrongAnswer1") = "" And dtTestResult.Rows(i).Item("WrongAnswer2") = "" And dtTestResult.Rows(i).Item("WrongAnswer3") = "" Then
                        dgvTabellen.Rows(i).Cells("Question").Style.BackColor = Nothing
                    Else
                        dgvTabellen.Rows(i).Cells("Question").Style.BackColor = Color.LightCoral
                    End If
                    If dtTestResult.Rows(i).Item("Answer") <> "" Then dgvTabellen.Rows(i).Cells("Question").Style.BackColor = Color.Yellow
                End If
                If dtTestResult.Rows(i).Item("Answer") <> "" Then
                    dgvTabellen.Rows(i).Cells("Answer").Style.ForeColor = Color.RoyalBlue
                    dgvTabellen.Rows(i).Cells("Answer").Style.BackColor = Nothing
                End If
                If dtTestResult.Rows(i).Item("CorrectAnswer") <> "" Then
                    dgvTabellen.Rows(i).Cells("CorrectAnswer").Style.ForeColor = Color.RoyalBlue
                    dgvTabellen.Rows(i).Cells("CorrectAnswer").Style.BackColor = Nothing
                Else
                    dgvTabellen.Rows(i).Cells("CorrectAnswer").Style.ForeColor = Nothing
                    dgvTabellen.Rows(i).Cells("CorrectAnswer").Style.BackColor = Nothing

                End If

            Next
        End If
    End Sub

    Private Sub tbxQuestion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxQuestion.KeyPress
        ' Translate mode: on Enter, each line of the question box is looked up and the answer box
        ' gets one "question = answer" line per input line. Blank lines are echoed as they are.
        Dim myTestRow As DataRow
        Dim myTestItem As String = ""
        Dim myTestQString As String = ""
        Dim myTestAString As String = ""
        Dim myTestAnswerQString As String = ""
        ' Keys.Enter, Keys.Return and character 13 are the same code, so any one of these matches
        ' Enter.
        If (Asc(e.KeyChar) = Keys.Enter Or Asc(e.KeyChar) = Keys.Return Or Asc(e.KeyChar) = 13) And dtWords.Columns.Count > 0 Then
            tbxAnswer.Text = ""
            For Each myItem In tbxQuestion.Text.Split(ControlChars.Lf)
                myItem = Replace(Replace(myItem, vbCr, ""), vbLf, "")

                If Trim(myItem) <> "" Then

                    ' For example, "hello world" becomes "Hello World". Apostrophes are doubled
                    ' because the text is embedded in a DataTable.Select filter string, where a
                    ' single quote would end the literal. Select compares case-insensitively by
                    ' default.
                    myTestQString = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(Trim(myItem.ToLower))
                    myTestAnswerQString = "???"
                    myTestAString = ""


                    If Len(myTestQString) > 0 Then
                        myTestQString = Replace(myTestQString, "'", "''")
                        myTestRow = dtWords.Select(DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value.ToLower & " = '" & myTestQString & "'").FirstOrDefault
                        If IsNothing(myTestRow) = False Then
                            If IsDBNull(myTestRow.Item(DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value)) = False Then myTestAnswerQString = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(myTestRow.Item(DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value.ToLower))
                        End If
                        myTestRow = dtWords.Select(DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value.ToLower & " = '" & myTestQString & "'").FirstOrDefault
                        If IsNothing(myTestRow) = False Then
                            If IsDBNull(myTestRow.Item(DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value)) = False Then myTestAString = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(myTestRow.Item(DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value.ToLower))
                        End If
                    End If
                    ' A word that is not found shows as "???"; a missing answer names the answer
                    ' language instead.
                    If myTestAString = "" Then myTestAString = "No answer stored for " & DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value
                    tbxAnswer.AppendText(myTestAnswerQString & " = " & myTestAString & Environment.NewLine)
                Else
                    tbxAnswer.AppendText(myItem & Environment.NewLine)
                End If
            Next
        End If
    End Sub

    Private Sub tbxAnswer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxAnswer.KeyPress
        ' Grades the answer on Enter while a test runs and the box is writable. A correct answer
        ' scores and moves on. A wrong one fills the next wrong-answer slot and shows a hint; the
        ' third wrong try reveals the answer and moves on.
        Dim myTestQString As String = ""
        Dim myStringParts As String()
        Dim myStringPart As String
        Dim myHintsCounter As Integer = 0
        If (Asc(e.KeyChar) = Keys.Enter Or Asc(e.KeyChar) = Keys.Return Or Asc(e.KeyChar) = 13) And myTestCounter > 0 And tbxAnswer.ReadOnly = False Then

            myStringParts = tbxAnswer.Text.Split(ControlChars.Lf)

            ' Only the last non-empty line of the box counts as the answer.
            For Each myStringPart In myStringParts
                myStringPart = Replace(Replace(myStringPart, vbCr, ""), vbLf, "")
                If Trim(myStringPart) <> "" Then
                    myTestQString = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(Trim(myStringPart.ToLower))
                End If
            Next

            ' Grading ignores case: typing "house" matches the stored "House".
            If myTestQString.ToLower = myItemA.ToLower Then
                dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("Answer") = myTestQString
                ' A first-try answer scores 1 and counts as correct.
                If dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer1") = "" And dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer2") = "" And dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer3") = "" Then
                    myScoreCorrectA += 1
                    myTotalScore += 1
                End If
                ' Exactly one wrong try adds 0.5, and two wrong tries add 0.25 below. After three
                ' wrong tries the question scores nothing.
                If dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer1") <> "" And dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer2") = "" And dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer3") = "" Then
                    myTotalScore += 0.5
                End If
                If dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer1") <> "" And dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer2") <> "" And dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer3") = "" Then
                    myTotalScore += 0.25
                End If

                ' The last question does not advance; KollaOmTestetÄrKlart finishes the test
                ' instead.
                If myTestCounter <> myTestNumberOfQuestions Then NextQuestion()
            Else

                If dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer1") = "" Then
                    dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer1") = myTestQString
                    myHintsCounter = 1
                    myScoreWA1 += 1
                ElseIf dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer2") = "" Then
                    dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer2") = myTestQString
                    myHintsCounter = 2
                    myScoreWA2 += 1
                Else
                    dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer3") = myTestQString
                    myHintsCounter = 0
                    myScoreWA3 += 1
                    dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("CorrectAnswer") = "" & dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("HiddenCorrectAnswer")
                    myScoreTotallyWrong += 1
                    If myTestCounter <> myTestNumberOfQuestions Then NextQuestion()
                End If

                ' The hint shows as many leading letters as there were wrong tries. For "House",
                ' one wrong try gives "H" and two give "Ho".
                If myHintsCounter = 0 Then lblAnswerHint.Text = "" Else lblAnswerHint.Text = "Hint: " & Strings.Left(myItemA, myHintsCounter)

            End If
            dgvTabellen_Sorted("", e)
            GLOBAL_Codefactor_AutoResize_DGV(dgvTabellen)
            ' Runs after every graded answer, so the score labels stay current even before the
            ' test ends.
            KollaOmTestetÄrKlart()
        End If
    End Sub

    Private Sub KollaOmTestetÄrKlart()

        ' Updates the score labels on every call. The test ends only at the last question, once it
        ' has an answer or all three wrong slots are filled, which a skip also does.
        lblScoreCorrectA.Text = "Correct: " & myScoreCorrectA.ToString
        lblScoreWA1.Text = "WA1: " & myScoreWA1.ToString
        lblScoreWA2.Text = "WA2: " & myScoreWA2.ToString
        lblScoreWA3.Text = "WA3: " & myScoreWA3.ToString
        ' For example, 7.75 points shows as "Score: 7.75".
        lblTestTotalScore.Text = "Score: " & (Format(myTotalScore, "0.00"))


        If myTestCounter = myTestNumberOfQuestions Then
            If dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("Answer") <> "" Or (dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer1") <> "" And dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer2") <> "" And dtTestResult.Rows(dgvTabellen.Rows(myTestCounter - 1).DataBoundItem("Index") - 1).Item("WrongAnswer3") <> "") Then
                '"TEST DONE!"
                tbxAnswer.ReadOnly = True
                Timer1.Stop()
                btnStartNewTest.Enabled = True
                gbxOptions.Enabled = True
                tbxAnswer.ReadOnly = True
                btnCancelTest.Visible = False
                btnNextQuestion.Visible = False
                lblTestProgress.Text = "Test completed   "
                lblTestProgress.BackColor = Color.LightGreen
                gbxQA.BackColor = Color.LightGreen
                If cbxAddTestToStatistics.Checked Then
                    Dim our_ODS_Write_class As OdsReadWrite.OdsReaderWriter = New OdsReadWrite.OdsReaderWriter
                    ' The new row is built on the display copy. Its ID is the last row's ID + 1,
                    ' so 41 gives "42", or "1" for an empty list. The column names come from the
                    ' sheet titles set in UpdateStatistics, so the sheet must have those titles.
                    myDataRow = dtStatListOfTests.NewRow
                    If dtStatListOfTests.Rows.Count > 0 Then
                        If IsDBNull(CInt(dtStatListOfTests.Rows(dtStatListOfTests.Rows.Count - 1).Item("ID:"))) Then
                            myDataRow.Item("ID:") = "1"
                        Else
                            myDataRow.Item("ID:") = (CInt(dtStatListOfTests.Rows(dtStatListOfTests.Rows.Count - 1).Item("ID:")) + 1).ToString
                        End If
                    Else
                        myDataRow.Item("ID:") = "1"
                    End If
                    myDataRow.Item("Date:") = myTestStartTime.ToShortDateString & " " & myTestStartTime.ToLongTimeString
                    myDataRow.Item("User:") = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(Trim(tbxYourName.Text))
                    ' myTimespan is last set by Timer1_Tick, so the duration is accurate to the
                    ' last timer tick.
                    myDataRow.Item("Duration:") = CInt(myTimespan.TotalSeconds())

                    myDataRow.Item("Language Q:") = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(DirectCast(ddlQuestionLanguage.SelectedItem, KeyValuePair(Of String, String)).Value.ToString.ToLower)
                    myDataRow.Item("Language A:") = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(DirectCast(ddlAnswerLanguage.SelectedItem, KeyValuePair(Of String, String)).Value.ToString.ToLower)

                    myDataRow.Item("Questions:") = myTestNumberOfQuestions.ToString
                    myDataRow.Item("Correct:") = myScoreCorrectA.ToString
                    myDataRow.Item("Wrong:") = myScoreTotallyWrong.ToString
                    myDataRow.Item("Skipped:") = mySkippedQuestion.ToString
                    myDataRow.Item("WA 1:") = myScoreWA1.ToString
                    myDataRow.Item("WA 2:") = myScoreWA2.ToString
                    myDataRow.Item("WA 3:") = myScoreWA3.ToString
                    dtStatListOfTests.Rows.Add(myDataRow)

                    If dtStatFile.Rows.Count < 3 Then
                        dtStatFile.Rows.Add({""})
                    End If
                    ' Copies the new list row into dtStatFile cell by cell as text. This relies on
                    ' both tables having the same column order, since the list is a copy.
                    myDataRow = dtStatFile.NewRow
                    For n As Integer = 0 To dtStatListOfTests.Columns.Count - 1
                        myDataRow.Item(n) = dtStatListOfTests.Rows(dtStatListOfTests.Rows.Count - 1).Item(n).ToString
                    Next
                    dtStatFile.Rows.Add(myDataRow)

                    ' Retries the write for as long as the user answers Yes. Answering No returns
                    ' before the saved message, but the new row stays in both tables.
                    Do
                        Try
                            our_ODS_Write_class.WriteODSstatistics(dtStatFile, myStatFilepath)
                        Catch ex As Exception
                            Dim myConfirm As DialogResult
                            myConfirm = MessageBox.Show("Error while trying to save statistics:" & vbLf & ex.Message & vbLf & vbLf & "Try again?", "Try to save statistics again?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                            If myConfirm = DialogResult.Yes Then Continue Do
                            MsgBox("Test ready, but statistics for the test is NOT saved due to an error.", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End Try
                        Exit Do
                    Loop
                    MsgBox("Test ready!" & vbLf & vbLf & "Statistics saved.", MsgBoxStyle.Information)
                Else
                    MsgBox("Test ready!", MsgBoxStyle.Information)
                End If


            End If
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Column widths are recalculated each time the tab changes.
        GLOBAL_Codefactor_AutoResize_DGV(dgvStatListOfTests)
    End Sub

    Private Sub tbxAnswer_TextChanged(sender As Object, e As EventArgs) Handles tbxAnswer.TextChanged
        ' Empties the box when it holds only a line break, as left by Enter after the answer was
        ' cleared. VB's Trim removes spaces only, so the line break itself must be the whole text.
        If Trim(tbxAnswer.Text) = vbCrLf Or Trim(tbxAnswer.Text) = vbLf Then tbxAnswer.Text = ""
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Shows minutes and zero-padded seconds, so 125 seconds is "2 min 05 sec"; from one hour
        ' on, a fixed text is shown instead.
        myTimespan = Now.Subtract(myTestStartTime)
        lblTestStartedAtTime.Text = "Test started: " & myTestStartTime.ToShortTimeString
        If myTimespan.Hours > 0 Then lblTestDuration.Text = "Duration: Way too long" Else lblTestDuration.Text = "Duration: " & myTimespan.Minutes.ToString & " min " & Strings.Right("00" & myTimespan.Seconds.ToString, 2) & " sec"
    End Sub

    Private Sub cbxAddTestToStatistics_CheckedChanged(sender As Object, e As EventArgs) Handles cbxAddTestToStatistics.CheckedChanged
        ' The name box is editable only while tests are being added to statistics.
        tbxYourName.Enabled = cbxAddTestToStatistics.Checked
    End Sub

    Private Sub cbxBetweenDates_CheckedChanged(sender As Object, e As EventArgs) Handles cbxBetweenDates.CheckedChanged
        ' The date pickers are shown only while the checkbox is ticked.
        DateTimePicker1.Visible = cbxBetweenDates.Checked
        DateTimePicker2.Visible = cbxBetweenDates.Checked
    End Sub


    Private Sub rbu_CheckedChanged(sender As Object, e As EventArgs) Handles rbuWords.CheckedChanged, rbuPhrases.CheckedChanged, rbuTranslate.CheckedChanged
        ' Translate mode hides the test controls, makes the question box editable and the answer
        ' box read-only, and moves gbxQA to a fixed position and size. The other modes restore the
        ' saved geometry and the test layout.
        If rbuTranslate.Checked Then
            TabControl1.Visible = False
            gbxQA2.Visible = False
            cbxChooseWordsRandomly.Visible = False
            cbxOnlyWordsStartingWith.Visible = False
            cbxStartingAtRow.Visible = False
            tbxOnlyWordsStartingWith.Visible = False
            tbxStartingAtRow.Visible = False
            tbxNumberOfQuestions.Visible = False
            lblNumerOfQuestions.Visible = False
            lblWordTypesFilter.Visible = False
            ddlWordTypes.Visible = False
            tbxQuestion.ReadOnly = False
            tbxAnswer.ReadOnly = True
            tbxQuestion.Text = ""
            tbxAnswer.Text = ""
            gbxQA.Size = New Size(Original_gbxQA_width, 780 - Original_gbxQA_height)
            gbxQA.Top = 83
        Else
            TabControl1.Visible = True
            gbxQA2.Visible = True
            cbxChooseWordsRandomly.Visible = True
            cbxOnlyWordsStartingWith.Visible = True
            cbxStartingAtRow.Visible = True
            tbxOnlyWordsStartingWith.Visible = True
            tbxStartingAtRow.Visible = True
            tbxNumberOfQuestions.Visible = True
            lblNumerOfQuestions.Visible = True
            lblWordTypesFilter.Visible = True
            ddlWordTypes.Visible = True
            tbxQuestion.ReadOnly = True
            tbxAnswer.ReadOnly = False
            gbxQA.Size = New Size(Original_gbxQA_width, Original_gbxQA_height)
            gbxQA.Top = Original_gbxQA_top

        End If
    End Sub

    Private Sub btnSwapLang_Click(sender As Object, e As EventArgs) Handles btnSwapLang.Click
        ' Swaps the two selected indexes; this works because both lists hold the same language
        ' entries in the same order.
        Dim myTempSelectedIndex As Integer = 0
        If ddlQuestionLanguage.Items.Count > 0 And ddlAnswerLanguage.Items.Count > 0 Then
            myTempSelectedIndex = ddlQuestionLanguage.SelectedIndex
            ddlQuestionLanguage.SelectedIndex = ddlAnswerLanguage.SelectedIndex
            ddlAnswerLanguage.SelectedIndex = myTempSelectedIndex
        End If
    End Sub

    Private Sub SettingsMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsMenuItem.Click

    End Sub

End Class
