<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArkivToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AvslutaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HjälpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OmIssusSpråkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxOptions = New System.Windows.Forms.GroupBox()
        Me.btnSwapLang = New System.Windows.Forms.Button()
        Me.btnPreviousQuestion = New System.Windows.Forms.Button()
        Me.rbuTranslate = New System.Windows.Forms.RadioButton()
        Me.btnDisplayAnswer = New System.Windows.Forms.Button()
        Me.lblWordTypesFilter = New System.Windows.Forms.Label()
        Me.ddlWordTypes = New System.Windows.Forms.ComboBox()
        Me.rbuPhrases = New System.Windows.Forms.RadioButton()
        Me.rbuWords = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddlAnswerLanguage = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddlQuestionLanguage = New System.Windows.Forms.ComboBox()
        Me.tbxNumberOfQuestions = New System.Windows.Forms.TextBox()
        Me.tbxStartingAtRow = New System.Windows.Forms.TextBox()
        Me.tbxOnlyWordsStartingWith = New System.Windows.Forms.TextBox()
        Me.lblNumerOfQuestions = New System.Windows.Forms.Label()
        Me.cbxStartingAtRow = New System.Windows.Forms.CheckBox()
        Me.cbxOnlyWordsStartingWith = New System.Windows.Forms.CheckBox()
        Me.cbxChooseWordsRandomly = New System.Windows.Forms.CheckBox()
        Me.tbxYourName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxAddTestToStatistics = New System.Windows.Forms.CheckBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.lblNumberOfWordLines = New System.Windows.Forms.Label()
        Me.btnChooseFile = New System.Windows.Forms.Button()
        Me.gbxQA = New System.Windows.Forms.GroupBox()
        Me.tbxAnswer = New System.Windows.Forms.TextBox()
        Me.tbxQuestion = New System.Windows.Forms.TextBox()
        Me.lblTestTotalScore = New System.Windows.Forms.Label()
        Me.lblScoreWA3 = New System.Windows.Forms.Label()
        Me.lblScoreWA2 = New System.Windows.Forms.Label()
        Me.lblScoreWA1 = New System.Windows.Forms.Label()
        Me.lblTestDuration = New System.Windows.Forms.Label()
        Me.lblTestStartedAtTime = New System.Windows.Forms.Label()
        Me.lblScoreCorrectA = New System.Windows.Forms.Label()
        Me.lblAnswerHint = New System.Windows.Forms.Label()
        Me.lblTestProgress = New System.Windows.Forms.Label()
        Me.lblAnswer = New System.Windows.Forms.Label()
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.btnNextQuestion = New System.Windows.Forms.Button()
        Me.btnCancelTest = New System.Windows.Forms.Button()
        Me.btnStartNewTest = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.dgvTabellen = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gbxQA2 = New System.Windows.Forms.GroupBox()
        Me.btnChooseStatFile = New System.Windows.Forms.Button()
        Me.tbxStatSource = New System.Windows.Forms.TextBox()
        Me.tbxDataSource = New System.Windows.Forms.TextBox()
        Me.lblDataSource = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvStatTopHighscore = New System.Windows.Forms.DataGridView()
        Me.lblTopHighScores = New System.Windows.Forms.Label()
        Me.dgvStatLangs = New System.Windows.Forms.DataGridView()
        Me.lblStatLangs = New System.Windows.Forms.Label()
        Me.cbxBetweenDates = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblStatListOfTests = New System.Windows.Forms.Label()
        Me.dgvStatListOfTests = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.gbxOptions.SuspendLayout()
        Me.gbxQA.SuspendLayout()
        CType(Me.dgvTabellen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxQA2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvStatTopHighscore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStatLangs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStatListOfTests, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArkivToolStripMenuItem, Me.HjälpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(986, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArkivToolStripMenuItem
        '
        Me.ArkivToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsMenuItem, Me.ToolStripSeparator1, Me.AvslutaToolStripMenuItem})
        Me.ArkivToolStripMenuItem.Name = "ArkivToolStripMenuItem"
        Me.ArkivToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.ArkivToolStripMenuItem.Text = "File"
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Name = "SettingsMenuItem"
        Me.SettingsMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.SettingsMenuItem.Text = "Settings"
        Me.SettingsMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(113, 6)
        '
        'AvslutaToolStripMenuItem
        '
        Me.AvslutaToolStripMenuItem.Name = "AvslutaToolStripMenuItem"
        Me.AvslutaToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AvslutaToolStripMenuItem.Text = "Exit"
        '
        'HjälpToolStripMenuItem
        '
        Me.HjälpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OmIssusSpråkToolStripMenuItem})
        Me.HjälpToolStripMenuItem.Name = "HjälpToolStripMenuItem"
        Me.HjälpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HjälpToolStripMenuItem.Text = "Help"
        '
        'OmIssusSpråkToolStripMenuItem
        '
        Me.OmIssusSpråkToolStripMenuItem.Name = "OmIssusSpråkToolStripMenuItem"
        Me.OmIssusSpråkToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.OmIssusSpråkToolStripMenuItem.Text = "About Pelsario's språk"
        '
        'gbxOptions
        '
        Me.gbxOptions.BackColor = System.Drawing.Color.LightGray
        Me.gbxOptions.Controls.Add(Me.btnSwapLang)
        Me.gbxOptions.Controls.Add(Me.btnPreviousQuestion)
        Me.gbxOptions.Controls.Add(Me.rbuTranslate)
        Me.gbxOptions.Controls.Add(Me.btnDisplayAnswer)
        Me.gbxOptions.Controls.Add(Me.lblWordTypesFilter)
        Me.gbxOptions.Controls.Add(Me.ddlWordTypes)
        Me.gbxOptions.Controls.Add(Me.rbuPhrases)
        Me.gbxOptions.Controls.Add(Me.rbuWords)
        Me.gbxOptions.Controls.Add(Me.Label4)
        Me.gbxOptions.Controls.Add(Me.ddlAnswerLanguage)
        Me.gbxOptions.Controls.Add(Me.Label3)
        Me.gbxOptions.Controls.Add(Me.ddlQuestionLanguage)
        Me.gbxOptions.Controls.Add(Me.tbxNumberOfQuestions)
        Me.gbxOptions.Controls.Add(Me.tbxStartingAtRow)
        Me.gbxOptions.Controls.Add(Me.tbxOnlyWordsStartingWith)
        Me.gbxOptions.Controls.Add(Me.lblNumerOfQuestions)
        Me.gbxOptions.Controls.Add(Me.cbxStartingAtRow)
        Me.gbxOptions.Controls.Add(Me.cbxOnlyWordsStartingWith)
        Me.gbxOptions.Controls.Add(Me.cbxChooseWordsRandomly)
        Me.gbxOptions.Location = New System.Drawing.Point(12, 83)
        Me.gbxOptions.Name = "gbxOptions"
        Me.gbxOptions.Size = New System.Drawing.Size(302, 291)
        Me.gbxOptions.TabIndex = 1
        Me.gbxOptions.TabStop = False
        Me.gbxOptions.Text = "Options"
        '
        'btnSwapLang
        '
        Me.btnSwapLang.BackgroundImage = My.Resources.Resources.swap_62_457876
        Me.btnSwapLang.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSwapLang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSwapLang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSwapLang.ForeColor = System.Drawing.Color.LightGray
        Me.btnSwapLang.Location = New System.Drawing.Point(142, 255)
        Me.btnSwapLang.Name = "btnSwapLang"
        Me.btnSwapLang.Size = New System.Drawing.Size(24, 23)
        Me.btnSwapLang.TabIndex = 27
        Me.btnSwapLang.UseVisualStyleBackColor = True
        '
        'btnPreviousQuestion
        '
        Me.btnPreviousQuestion.Location = New System.Drawing.Point(92, 5)
        Me.btnPreviousQuestion.Name = "btnPreviousQuestion"
        Me.btnPreviousQuestion.Size = New System.Drawing.Size(126, 23)
        Me.btnPreviousQuestion.TabIndex = 26
        Me.btnPreviousQuestion.Text = "<- Previous question"
        Me.btnPreviousQuestion.UseVisualStyleBackColor = True
        '
        'rbuTranslate
        '
        Me.rbuTranslate.AutoSize = True
        Me.rbuTranslate.Location = New System.Drawing.Point(18, 207)
        Me.rbuTranslate.Name = "rbuTranslate"
        Me.rbuTranslate.Size = New System.Drawing.Size(69, 17)
        Me.rbuTranslate.TabIndex = 26
        Me.rbuTranslate.Text = "Translate"
        Me.rbuTranslate.UseVisualStyleBackColor = True
        '
        'btnDisplayAnswer
        '
        Me.btnDisplayAnswer.Location = New System.Drawing.Point(235, 5)
        Me.btnDisplayAnswer.Name = "btnDisplayAnswer"
        Me.btnDisplayAnswer.Size = New System.Drawing.Size(50, 23)
        Me.btnDisplayAnswer.TabIndex = 24
        Me.btnDisplayAnswer.Text = ">>"
        Me.btnDisplayAnswer.UseVisualStyleBackColor = True
        Me.btnDisplayAnswer.Visible = False
        '
        'lblWordTypesFilter
        '
        Me.lblWordTypesFilter.AutoSize = True
        Me.lblWordTypesFilter.Location = New System.Drawing.Point(161, 144)
        Me.lblWordTypesFilter.Name = "lblWordTypesFilter"
        Me.lblWordTypesFilter.Size = New System.Drawing.Size(83, 13)
        Me.lblWordTypesFilter.TabIndex = 25
        Me.lblWordTypesFilter.Text = "Word types filter"
        '
        'ddlWordTypes
        '
        Me.ddlWordTypes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ddlWordTypes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddlWordTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlWordTypes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ddlWordTypes.FormattingEnabled = True
        Me.ddlWordTypes.Location = New System.Drawing.Point(164, 160)
        Me.ddlWordTypes.Name = "ddlWordTypes"
        Me.ddlWordTypes.Size = New System.Drawing.Size(121, 21)
        Me.ddlWordTypes.TabIndex = 24
        '
        'rbuPhrases
        '
        Me.rbuPhrases.AutoSize = True
        Me.rbuPhrases.Location = New System.Drawing.Point(18, 184)
        Me.rbuPhrases.Name = "rbuPhrases"
        Me.rbuPhrases.Size = New System.Drawing.Size(63, 17)
        Me.rbuPhrases.TabIndex = 23
        Me.rbuPhrases.Text = "Phrases"
        Me.rbuPhrases.UseVisualStyleBackColor = True
        '
        'rbuWords
        '
        Me.rbuWords.AutoSize = True
        Me.rbuWords.Checked = True
        Me.rbuWords.Location = New System.Drawing.Point(18, 161)
        Me.rbuWords.Name = "rbuWords"
        Me.rbuWords.Size = New System.Drawing.Size(56, 17)
        Me.rbuWords.TabIndex = 22
        Me.rbuWords.TabStop = True
        Me.rbuWords.Text = "Words"
        Me.rbuWords.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(169, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Answer language"
        '
        'ddlAnswerLanguage
        '
        Me.ddlAnswerLanguage.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ddlAnswerLanguage.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddlAnswerLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAnswerLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ddlAnswerLanguage.FormattingEnabled = True
        Me.ddlAnswerLanguage.Location = New System.Drawing.Point(172, 256)
        Me.ddlAnswerLanguage.Name = "ddlAnswerLanguage"
        Me.ddlAnswerLanguage.Size = New System.Drawing.Size(121, 21)
        Me.ddlAnswerLanguage.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Question language"
        '
        'ddlQuestionLanguage
        '
        Me.ddlQuestionLanguage.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ddlQuestionLanguage.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddlQuestionLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlQuestionLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ddlQuestionLanguage.FormattingEnabled = True
        Me.ddlQuestionLanguage.Location = New System.Drawing.Point(12, 256)
        Me.ddlQuestionLanguage.Name = "ddlQuestionLanguage"
        Me.ddlQuestionLanguage.Size = New System.Drawing.Size(121, 21)
        Me.ddlQuestionLanguage.TabIndex = 0
        '
        'tbxNumberOfQuestions
        '
        Me.tbxNumberOfQuestions.Location = New System.Drawing.Point(164, 102)
        Me.tbxNumberOfQuestions.MaxLength = 10
        Me.tbxNumberOfQuestions.Name = "tbxNumberOfQuestions"
        Me.tbxNumberOfQuestions.Size = New System.Drawing.Size(61, 20)
        Me.tbxNumberOfQuestions.TabIndex = 6
        Me.tbxNumberOfQuestions.Text = "25"
        '
        'tbxStartingAtRow
        '
        Me.tbxStartingAtRow.Location = New System.Drawing.Point(164, 76)
        Me.tbxStartingAtRow.MaxLength = 10
        Me.tbxStartingAtRow.Name = "tbxStartingAtRow"
        Me.tbxStartingAtRow.Size = New System.Drawing.Size(61, 20)
        Me.tbxStartingAtRow.TabIndex = 5
        '
        'tbxOnlyWordsStartingWith
        '
        Me.tbxOnlyWordsStartingWith.Location = New System.Drawing.Point(164, 50)
        Me.tbxOnlyWordsStartingWith.MaxLength = 10
        Me.tbxOnlyWordsStartingWith.Name = "tbxOnlyWordsStartingWith"
        Me.tbxOnlyWordsStartingWith.Size = New System.Drawing.Size(61, 20)
        Me.tbxOnlyWordsStartingWith.TabIndex = 4
        '
        'lblNumerOfQuestions
        '
        Me.lblNumerOfQuestions.AutoSize = True
        Me.lblNumerOfQuestions.Location = New System.Drawing.Point(28, 105)
        Me.lblNumerOfQuestions.Name = "lblNumerOfQuestions"
        Me.lblNumerOfQuestions.Size = New System.Drawing.Size(104, 13)
        Me.lblNumerOfQuestions.TabIndex = 3
        Me.lblNumerOfQuestions.Text = "Number of questions"
        '
        'cbxStartingAtRow
        '
        Me.cbxStartingAtRow.AutoSize = True
        Me.cbxStartingAtRow.Location = New System.Drawing.Point(11, 78)
        Me.cbxStartingAtRow.Name = "cbxStartingAtRow"
        Me.cbxStartingAtRow.Size = New System.Drawing.Size(97, 17)
        Me.cbxStartingAtRow.TabIndex = 2
        Me.cbxStartingAtRow.Text = "Starting at row:"
        Me.cbxStartingAtRow.UseVisualStyleBackColor = True
        '
        'cbxOnlyWordsStartingWith
        '
        Me.cbxOnlyWordsStartingWith.AutoSize = True
        Me.cbxOnlyWordsStartingWith.Location = New System.Drawing.Point(11, 52)
        Me.cbxOnlyWordsStartingWith.Name = "cbxOnlyWordsStartingWith"
        Me.cbxOnlyWordsStartingWith.Size = New System.Drawing.Size(140, 17)
        Me.cbxOnlyWordsStartingWith.TabIndex = 1
        Me.cbxOnlyWordsStartingWith.Text = "Only words starting with:"
        Me.cbxOnlyWordsStartingWith.UseVisualStyleBackColor = True
        '
        'cbxChooseWordsRandomly
        '
        Me.cbxChooseWordsRandomly.AutoSize = True
        Me.cbxChooseWordsRandomly.Checked = True
        Me.cbxChooseWordsRandomly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxChooseWordsRandomly.Location = New System.Drawing.Point(11, 26)
        Me.cbxChooseWordsRandomly.Name = "cbxChooseWordsRandomly"
        Me.cbxChooseWordsRandomly.Size = New System.Drawing.Size(138, 17)
        Me.cbxChooseWordsRandomly.TabIndex = 0
        Me.cbxChooseWordsRandomly.Text = "Choose words randomly"
        Me.cbxChooseWordsRandomly.UseVisualStyleBackColor = True
        '
        'tbxYourName
        '
        Me.tbxYourName.Location = New System.Drawing.Point(102, 33)
        Me.tbxYourName.MaxLength = 200
        Me.tbxYourName.Name = "tbxYourName"
        Me.tbxYourName.Size = New System.Drawing.Size(182, 20)
        Me.tbxYourName.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Your name"
        '
        'cbxAddTestToStatistics
        '
        Me.cbxAddTestToStatistics.AutoSize = True
        Me.cbxAddTestToStatistics.Checked = True
        Me.cbxAddTestToStatistics.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxAddTestToStatistics.Location = New System.Drawing.Point(21, 16)
        Me.cbxAddTestToStatistics.Name = "cbxAddTestToStatistics"
        Me.cbxAddTestToStatistics.Size = New System.Drawing.Size(120, 17)
        Me.cbxAddTestToStatistics.TabIndex = 7
        Me.cbxAddTestToStatistics.Text = "Add test to statistics"
        Me.cbxAddTestToStatistics.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(334, 63)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(92, 23)
        Me.btnTest.TabIndex = 21
        Me.btnTest.Text = "Test"
        Me.btnTest.UseVisualStyleBackColor = True
        Me.btnTest.Visible = False
        '
        'lblNumberOfWordLines
        '
        Me.lblNumberOfWordLines.Location = New System.Drawing.Point(468, 33)
        Me.lblNumberOfWordLines.Name = "lblNumberOfWordLines"
        Me.lblNumberOfWordLines.Size = New System.Drawing.Size(360, 13)
        Me.lblNumberOfWordLines.TabIndex = 20
        Me.lblNumberOfWordLines.Text = "Word lines found: 0"
        Me.lblNumberOfWordLines.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnChooseFile
        '
        Me.btnChooseFile.Location = New System.Drawing.Point(845, 48)
        Me.btnChooseFile.Name = "btnChooseFile"
        Me.btnChooseFile.Size = New System.Drawing.Size(124, 23)
        Me.btnChooseFile.TabIndex = 15
        Me.btnChooseFile.Text = "Choose language file"
        Me.btnChooseFile.UseVisualStyleBackColor = True
        '
        'gbxQA
        '
        Me.gbxQA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbxQA.Controls.Add(Me.tbxAnswer)
        Me.gbxQA.Controls.Add(Me.tbxQuestion)
        Me.gbxQA.Controls.Add(Me.lblTestTotalScore)
        Me.gbxQA.Controls.Add(Me.lblScoreWA3)
        Me.gbxQA.Controls.Add(Me.lblScoreWA2)
        Me.gbxQA.Controls.Add(Me.lblScoreWA1)
        Me.gbxQA.Controls.Add(Me.lblTestDuration)
        Me.gbxQA.Controls.Add(Me.lblTestStartedAtTime)
        Me.gbxQA.Controls.Add(Me.lblScoreCorrectA)
        Me.gbxQA.Controls.Add(Me.lblAnswerHint)
        Me.gbxQA.Controls.Add(Me.lblTestProgress)
        Me.gbxQA.Controls.Add(Me.lblAnswer)
        Me.gbxQA.Controls.Add(Me.lblQuestion)
        Me.gbxQA.Location = New System.Drawing.Point(336, 208)
        Me.gbxQA.Name = "gbxQA"
        Me.gbxQA.Size = New System.Drawing.Size(633, 166)
        Me.gbxQA.TabIndex = 3
        Me.gbxQA.TabStop = False
        '
        'tbxAnswer
        '
        Me.tbxAnswer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbxAnswer.Location = New System.Drawing.Point(322, 33)
        Me.tbxAnswer.MaxLength = 1000
        Me.tbxAnswer.Multiline = True
        Me.tbxAnswer.Name = "tbxAnswer"
        Me.tbxAnswer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxAnswer.Size = New System.Drawing.Size(301, 98)
        Me.tbxAnswer.TabIndex = 23
        '
        'tbxQuestion
        '
        Me.tbxQuestion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbxQuestion.Location = New System.Drawing.Point(21, 33)
        Me.tbxQuestion.MaxLength = 1000
        Me.tbxQuestion.Multiline = True
        Me.tbxQuestion.Name = "tbxQuestion"
        Me.tbxQuestion.ReadOnly = True
        Me.tbxQuestion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxQuestion.Size = New System.Drawing.Size(263, 98)
        Me.tbxQuestion.TabIndex = 22
        '
        'lblTestTotalScore
        '
        Me.lblTestTotalScore.AutoSize = True
        Me.lblTestTotalScore.Location = New System.Drawing.Point(393, 134)
        Me.lblTestTotalScore.Name = "lblTestTotalScore"
        Me.lblTestTotalScore.Size = New System.Drawing.Size(56, 13)
        Me.lblTestTotalScore.TabIndex = 36
        Me.lblTestTotalScore.Text = "Score: 1,5"
        '
        'lblScoreWA3
        '
        Me.lblScoreWA3.AutoSize = True
        Me.lblScoreWA3.ForeColor = System.Drawing.Color.DarkRed
        Me.lblScoreWA3.Location = New System.Drawing.Point(574, 134)
        Me.lblScoreWA3.Name = "lblScoreWA3"
        Me.lblScoreWA3.Size = New System.Drawing.Size(49, 13)
        Me.lblScoreWA3.TabIndex = 35
        Me.lblScoreWA3.Text = "WA3: 23"
        '
        'lblScoreWA2
        '
        Me.lblScoreWA2.AutoSize = True
        Me.lblScoreWA2.ForeColor = System.Drawing.Color.DarkRed
        Me.lblScoreWA2.Location = New System.Drawing.Point(519, 134)
        Me.lblScoreWA2.Name = "lblScoreWA2"
        Me.lblScoreWA2.Size = New System.Drawing.Size(49, 13)
        Me.lblScoreWA2.TabIndex = 34
        Me.lblScoreWA2.Text = "WA2: 23"
        '
        'lblScoreWA1
        '
        Me.lblScoreWA1.AutoSize = True
        Me.lblScoreWA1.ForeColor = System.Drawing.Color.DarkRed
        Me.lblScoreWA1.Location = New System.Drawing.Point(464, 134)
        Me.lblScoreWA1.Name = "lblScoreWA1"
        Me.lblScoreWA1.Size = New System.Drawing.Size(49, 13)
        Me.lblScoreWA1.TabIndex = 33
        Me.lblScoreWA1.Text = "WA1: 23"
        '
        'lblTestDuration
        '
        Me.lblTestDuration.Location = New System.Drawing.Point(150, 134)
        Me.lblTestDuration.Name = "lblTestDuration"
        Me.lblTestDuration.Size = New System.Drawing.Size(134, 13)
        Me.lblTestDuration.TabIndex = 32
        Me.lblTestDuration.Text = "Duration: 20 min 32 sec"
        Me.lblTestDuration.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTestStartedAtTime
        '
        Me.lblTestStartedAtTime.AutoSize = True
        Me.lblTestStartedAtTime.Location = New System.Drawing.Point(18, 134)
        Me.lblTestStartedAtTime.Name = "lblTestStartedAtTime"
        Me.lblTestStartedAtTime.Size = New System.Drawing.Size(111, 13)
        Me.lblTestStartedAtTime.TabIndex = 31
        Me.lblTestStartedAtTime.Text = "Test started: 09:56:37"
        '
        'lblScoreCorrectA
        '
        Me.lblScoreCorrectA.AutoSize = True
        Me.lblScoreCorrectA.Location = New System.Drawing.Point(319, 134)
        Me.lblScoreCorrectA.Name = "lblScoreCorrectA"
        Me.lblScoreCorrectA.Size = New System.Drawing.Size(59, 13)
        Me.lblScoreCorrectA.TabIndex = 30
        Me.lblScoreCorrectA.Text = "Correct: 23"
        '
        'lblAnswerHint
        '
        Me.lblAnswerHint.Location = New System.Drawing.Point(541, 15)
        Me.lblAnswerHint.Name = "lblAnswerHint"
        Me.lblAnswerHint.Size = New System.Drawing.Size(82, 13)
        Me.lblAnswerHint.TabIndex = 29
        Me.lblAnswerHint.Text = "Hint"
        Me.lblAnswerHint.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTestProgress
        '
        Me.lblTestProgress.Location = New System.Drawing.Point(192, 15)
        Me.lblTestProgress.Name = "lblTestProgress"
        Me.lblTestProgress.Size = New System.Drawing.Size(92, 13)
        Me.lblTestProgress.TabIndex = 28
        Me.lblTestProgress.Text = "Question x of xx"
        Me.lblTestProgress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAnswer
        '
        Me.lblAnswer.AutoSize = True
        Me.lblAnswer.Location = New System.Drawing.Point(319, 15)
        Me.lblAnswer.Name = "lblAnswer"
        Me.lblAnswer.Size = New System.Drawing.Size(45, 13)
        Me.lblAnswer.TabIndex = 21
        Me.lblAnswer.Text = "Answer:"
        '
        'lblQuestion
        '
        Me.lblQuestion.AutoSize = True
        Me.lblQuestion.Location = New System.Drawing.Point(18, 15)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(52, 13)
        Me.lblQuestion.TabIndex = 20
        Me.lblQuestion.Text = "Question:"
        '
        'btnNextQuestion
        '
        Me.btnNextQuestion.Location = New System.Drawing.Point(467, 58)
        Me.btnNextQuestion.Name = "btnNextQuestion"
        Me.btnNextQuestion.Size = New System.Drawing.Size(156, 32)
        Me.btnNextQuestion.TabIndex = 27
        Me.btnNextQuestion.Text = "Skip to next question ->"
        Me.btnNextQuestion.UseVisualStyleBackColor = True
        '
        'btnCancelTest
        '
        Me.btnCancelTest.Location = New System.Drawing.Point(119, 60)
        Me.btnCancelTest.Name = "btnCancelTest"
        Me.btnCancelTest.Size = New System.Drawing.Size(92, 32)
        Me.btnCancelTest.TabIndex = 25
        Me.btnCancelTest.Text = "Cancel test"
        Me.btnCancelTest.UseVisualStyleBackColor = True
        '
        'btnStartNewTest
        '
        Me.btnStartNewTest.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnStartNewTest.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.btnStartNewTest.Location = New System.Drawing.Point(21, 60)
        Me.btnStartNewTest.Name = "btnStartNewTest"
        Me.btnStartNewTest.Size = New System.Drawing.Size(92, 32)
        Me.btnStartNewTest.TabIndex = 21
        Me.btnStartNewTest.Text = "Start new test"
        Me.btnStartNewTest.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'dgvTabellen
        '
        Me.dgvTabellen.AllowUserToAddRows = False
        Me.dgvTabellen.AllowUserToDeleteRows = False
        Me.dgvTabellen.AllowUserToResizeColumns = False
        Me.dgvTabellen.AllowUserToResizeRows = False
        Me.dgvTabellen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTabellen.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvTabellen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabellen.Location = New System.Drawing.Point(6, 6)
        Me.dgvTabellen.MultiSelect = False
        Me.dgvTabellen.Name = "dgvTabellen"
        Me.dgvTabellen.ReadOnly = True
        Me.dgvTabellen.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvTabellen.RowTemplate.Height = 20
        Me.dgvTabellen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTabellen.Size = New System.Drawing.Size(937, 268)
        Me.dgvTabellen.TabIndex = 275
        '
        'Timer1
        '
        '
        'gbxQA2
        '
        Me.gbxQA2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbxQA2.Controls.Add(Me.Label1)
        Me.gbxQA2.Controls.Add(Me.tbxStatSource)
        Me.gbxQA2.Controls.Add(Me.btnNextQuestion)
        Me.gbxQA2.Controls.Add(Me.btnStartNewTest)
        Me.gbxQA2.Controls.Add(Me.btnTest)
        Me.gbxQA2.Controls.Add(Me.btnCancelTest)
        Me.gbxQA2.Controls.Add(Me.cbxAddTestToStatistics)
        Me.gbxQA2.Controls.Add(Me.Label2)
        Me.gbxQA2.Controls.Add(Me.tbxYourName)
        Me.gbxQA2.Location = New System.Drawing.Point(336, 83)
        Me.gbxQA2.Name = "gbxQA2"
        Me.gbxQA2.Size = New System.Drawing.Size(633, 100)
        Me.gbxQA2.TabIndex = 5
        Me.gbxQA2.TabStop = False
        '
        'btnChooseStatFile
        '
        Me.btnChooseStatFile.Location = New System.Drawing.Point(845, 19)
        Me.btnChooseStatFile.Name = "btnChooseStatFile"
        Me.btnChooseStatFile.Size = New System.Drawing.Size(124, 23)
        Me.btnChooseStatFile.TabIndex = 34
        Me.btnChooseStatFile.Text = "Choose statistics file"
        Me.btnChooseStatFile.UseVisualStyleBackColor = True
        '
        'tbxStatSource
        '
        Me.tbxStatSource.BackColor = System.Drawing.Color.Yellow
        Me.tbxStatSource.Location = New System.Drawing.Point(297, 33)
        Me.tbxStatSource.MaxLength = 20000
        Me.tbxStatSource.Name = "tbxStatSource"
        Me.tbxStatSource.ReadOnly = True
        Me.tbxStatSource.Size = New System.Drawing.Size(326, 20)
        Me.tbxStatSource.TabIndex = 32
        '
        'tbxDataSource
        '
        Me.tbxDataSource.BackColor = System.Drawing.Color.Yellow
        Me.tbxDataSource.Location = New System.Drawing.Point(12, 49)
        Me.tbxDataSource.MaxLength = 20000
        Me.tbxDataSource.Name = "tbxDataSource"
        Me.tbxDataSource.ReadOnly = True
        Me.tbxDataSource.Size = New System.Drawing.Size(815, 20)
        Me.tbxDataSource.TabIndex = 27
        '
        'lblDataSource
        '
        Me.lblDataSource.AutoSize = True
        Me.lblDataSource.Location = New System.Drawing.Point(9, 33)
        Me.lblDataSource.Name = "lblDataSource"
        Me.lblDataSource.Size = New System.Drawing.Size(68, 13)
        Me.lblDataSource.TabIndex = 28
        Me.lblDataSource.Text = "Data source:"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 393)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(957, 310)
        Me.TabControl1.TabIndex = 29
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvTabellen)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(949, 284)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Test result"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvStatTopHighscore)
        Me.TabPage2.Controls.Add(Me.lblTopHighScores)
        Me.TabPage2.Controls.Add(Me.dgvStatLangs)
        Me.TabPage2.Controls.Add(Me.lblStatLangs)
        Me.TabPage2.Controls.Add(Me.cbxBetweenDates)
        Me.TabPage2.Controls.Add(Me.DateTimePicker2)
        Me.TabPage2.Controls.Add(Me.DateTimePicker1)
        Me.TabPage2.Controls.Add(Me.lblStatListOfTests)
        Me.TabPage2.Controls.Add(Me.dgvStatListOfTests)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(949, 284)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Statistics"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvStatTopHighscore
        '
        Me.dgvStatTopHighscore.AllowUserToAddRows = False
        Me.dgvStatTopHighscore.AllowUserToDeleteRows = False
        Me.dgvStatTopHighscore.AllowUserToResizeColumns = False
        Me.dgvStatTopHighscore.AllowUserToResizeRows = False
        Me.dgvStatTopHighscore.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvStatTopHighscore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatTopHighscore.Location = New System.Drawing.Point(9, 28)
        Me.dgvStatTopHighscore.MultiSelect = False
        Me.dgvStatTopHighscore.Name = "dgvStatTopHighscore"
        Me.dgvStatTopHighscore.ReadOnly = True
        Me.dgvStatTopHighscore.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvStatTopHighscore.RowTemplate.Height = 20
        Me.dgvStatTopHighscore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvStatTopHighscore.Size = New System.Drawing.Size(227, 82)
        Me.dgvStatTopHighscore.TabIndex = 285
        '
        'lblTopHighScores
        '
        Me.lblTopHighScores.AutoSize = True
        Me.lblTopHighScores.Location = New System.Drawing.Point(6, 12)
        Me.lblTopHighScores.Name = "lblTopHighScores"
        Me.lblTopHighScores.Size = New System.Drawing.Size(75, 13)
        Me.lblTopHighScores.TabIndex = 284
        Me.lblTopHighScores.Text = "Top highscore"
        '
        'dgvStatLangs
        '
        Me.dgvStatLangs.AllowUserToAddRows = False
        Me.dgvStatLangs.AllowUserToDeleteRows = False
        Me.dgvStatLangs.AllowUserToResizeColumns = False
        Me.dgvStatLangs.AllowUserToResizeRows = False
        Me.dgvStatLangs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvStatLangs.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvStatLangs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatLangs.Location = New System.Drawing.Point(6, 142)
        Me.dgvStatLangs.MultiSelect = False
        Me.dgvStatLangs.Name = "dgvStatLangs"
        Me.dgvStatLangs.ReadOnly = True
        Me.dgvStatLangs.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvStatLangs.RowTemplate.Height = 20
        Me.dgvStatLangs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvStatLangs.Size = New System.Drawing.Size(230, 136)
        Me.dgvStatLangs.TabIndex = 283
        '
        'lblStatLangs
        '
        Me.lblStatLangs.AutoSize = True
        Me.lblStatLangs.Location = New System.Drawing.Point(6, 126)
        Me.lblStatLangs.Name = "lblStatLangs"
        Me.lblStatLangs.Size = New System.Drawing.Size(60, 13)
        Me.lblStatLangs.TabIndex = 282
        Me.lblStatLangs.Text = "Languages"
        '
        'cbxBetweenDates
        '
        Me.cbxBetweenDates.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxBetweenDates.AutoSize = True
        Me.cbxBetweenDates.Location = New System.Drawing.Point(471, 8)
        Me.cbxBetweenDates.Name = "cbxBetweenDates"
        Me.cbxBetweenDates.Size = New System.Drawing.Size(97, 17)
        Me.cbxBetweenDates.TabIndex = 281
        Me.cbxBetweenDates.Text = "Between dates"
        Me.cbxBetweenDates.UseVisualStyleBackColor = True
        Me.cbxBetweenDates.Visible = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.Location = New System.Drawing.Point(773, 6)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(170, 20)
        Me.DateTimePicker2.TabIndex = 280
        Me.DateTimePicker2.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.Location = New System.Drawing.Point(586, 6)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(170, 20)
        Me.DateTimePicker1.TabIndex = 279
        Me.DateTimePicker1.Visible = False
        '
        'lblStatListOfTests
        '
        Me.lblStatListOfTests.AutoSize = True
        Me.lblStatListOfTests.Location = New System.Drawing.Point(242, 12)
        Me.lblStatListOfTests.Name = "lblStatListOfTests"
        Me.lblStatListOfTests.Size = New System.Drawing.Size(132, 13)
        Me.lblStatListOfTests.TabIndex = 277
        Me.lblStatListOfTests.Text = "List of tests in the statistics"
        '
        'dgvStatListOfTests
        '
        Me.dgvStatListOfTests.AllowUserToAddRows = False
        Me.dgvStatListOfTests.AllowUserToDeleteRows = False
        Me.dgvStatListOfTests.AllowUserToResizeColumns = False
        Me.dgvStatListOfTests.AllowUserToResizeRows = False
        Me.dgvStatListOfTests.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvStatListOfTests.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvStatListOfTests.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatListOfTests.Location = New System.Drawing.Point(246, 28)
        Me.dgvStatListOfTests.MultiSelect = False
        Me.dgvStatListOfTests.Name = "dgvStatListOfTests"
        Me.dgvStatListOfTests.ReadOnly = True
        Me.dgvStatListOfTests.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvStatListOfTests.RowTemplate.Height = 20
        Me.dgvStatListOfTests.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvStatListOfTests.Size = New System.Drawing.Size(697, 250)
        Me.dgvStatListOfTests.TabIndex = 276
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(296, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Statistics Data source:"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(986, 715)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnChooseStatFile)
        Me.Controls.Add(Me.lblDataSource)
        Me.Controls.Add(Me.tbxDataSource)
        Me.Controls.Add(Me.lblNumberOfWordLines)
        Me.Controls.Add(Me.gbxQA2)
        Me.Controls.Add(Me.btnChooseFile)
        Me.Controls.Add(Me.gbxQA)
        Me.Controls.Add(Me.gbxOptions)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pelsario language"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.gbxOptions.ResumeLayout(False)
        Me.gbxOptions.PerformLayout()
        Me.gbxQA.ResumeLayout(False)
        Me.gbxQA.PerformLayout()
        CType(Me.dgvTabellen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxQA2.ResumeLayout(False)
        Me.gbxQA2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvStatTopHighscore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStatLangs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStatListOfTests, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArkivToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AvslutaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HjälpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OmIssusSpråkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents gbxOptions As GroupBox
    Friend WithEvents cbxChooseWordsRandomly As CheckBox
    Friend WithEvents tbxYourName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cbxAddTestToStatistics As CheckBox
    Friend WithEvents tbxNumberOfQuestions As TextBox
    Friend WithEvents tbxStartingAtRow As TextBox
    Friend WithEvents tbxOnlyWordsStartingWith As TextBox
    Friend WithEvents lblNumerOfQuestions As Label
    Friend WithEvents cbxStartingAtRow As CheckBox
    Friend WithEvents cbxOnlyWordsStartingWith As CheckBox
    Friend WithEvents btnChooseFile As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents ddlAnswerLanguage As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ddlQuestionLanguage As ComboBox
    Friend WithEvents gbxQA As GroupBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents lblNumberOfWordLines As Label
    Friend WithEvents tbxAnswer As TextBox
    Friend WithEvents tbxQuestion As TextBox
    Friend WithEvents lblAnswer As Label
    Friend WithEvents lblQuestion As Label
    Friend WithEvents btnTest As Button
    Friend WithEvents rbuPhrases As RadioButton
    Friend WithEvents rbuWords As RadioButton
    Friend WithEvents btnDisplayAnswer As Button
    Friend WithEvents lblTestProgress As Label
    Friend WithEvents btnNextQuestion As Button
    Friend WithEvents btnPreviousQuestion As Button
    Friend WithEvents btnCancelTest As Button
    Friend WithEvents btnStartNewTest As Button
    Friend WithEvents dgvTabellen As DataGridView
    Friend WithEvents lblAnswerHint As Label
    Friend WithEvents lblScoreCorrectA As Label
    Friend WithEvents lblTestDuration As Label
    Friend WithEvents lblTestStartedAtTime As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents lblWordTypesFilter As Label
    Friend WithEvents ddlWordTypes As ComboBox
    Friend WithEvents lblScoreWA3 As Label
    Friend WithEvents lblScoreWA2 As Label
    Friend WithEvents lblScoreWA1 As Label
    Friend WithEvents lblTestTotalScore As Label
    Friend WithEvents gbxQA2 As GroupBox
    Friend WithEvents rbuTranslate As RadioButton
    Friend WithEvents tbxDataSource As TextBox
    Friend WithEvents lblDataSource As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents cbxBetweenDates As CheckBox
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents lblStatListOfTests As Label
    Friend WithEvents dgvStatListOfTests As DataGridView
    Friend WithEvents dgvStatLangs As DataGridView
    Friend WithEvents lblStatLangs As Label
    Friend WithEvents dgvStatTopHighscore As DataGridView
    Friend WithEvents lblTopHighScores As Label
    Friend WithEvents btnSwapLang As Button
    Friend WithEvents SettingsMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tbxStatSource As TextBox
    Friend WithEvents btnChooseStatFile As Button
    Friend WithEvents Label1 As Label
End Class
