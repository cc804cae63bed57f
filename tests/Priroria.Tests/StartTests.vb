''' <summary>
''' The start, the About dialog, and the settings kept over a restart.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensTheMainFormIdle()
        Dim myApplication As New Global.Priroria.My.MyApplication
        Global.Priroria.My.MySettings.Default.FilePath = ""
        Global.Priroria.My.MySettings.Default.StatFilePath = ""
        ' OnCreateMainForm is the protected step that builds the main form at start, so calling it
        ' by reflection and then reading MainForm gives that form without running the application
        ' loop; the cleared paths mean that no file is loaded.
        myApplication.GetType.GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(myApplication, Nothing)
        Dim myForm As Priroria.frmMain = myApplication.GetType.GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(myApplication)
        myForm.Show()
        Application.DoEvents()

        Assert.Equal("Pelsario language", myForm.Text)
        Assert.NotNull(myForm.btnSwapLang.BackgroundImage)
        Assert.True(myForm.btnChooseFile.Enabled)
        Assert.False(myForm.gbxQA2.Enabled)
        Assert.False(myForm.btnCancelTest.Visible)
        Assert.StartsWith("Data source. Status: No data source loaded.", myForm.lblDataSource.Text)
        Assert.Equal(Color.Yellow, myForm.tbxStatSource.BackColor)
        Assert.False(myForm.cbxAddTestToStatistics.Enabled)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub HelpAboutOpensTheAboutDialog()
        Dim myForm As Priroria.frmMain = OpenMainForm()
        ' The menu item opens frmAbout, whose load sets the caption that Answering notes before
        ' closing the dialog.
        Dim myShown As List(Of String) = Answering(Sub() myForm.OmIssusSpråkToolStripMenuItem.PerformClick())

        Assert.Equal({"About Priroria"}, myShown)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub ClosingKeepsTheNameForTheNextStart()
        Dim myForm As Priroria.frmMain = OpenMainForm()
        myForm.tbxYourName.Text = "Anna Berg"
        myForm.Close()

        ' Reload drops the settings held in memory and reads the saved ones, so the new form shows
        ' the name only if closing the first form saved it.
        Global.Priroria.My.MySettings.Default.Reload()
        Dim myNextForm As New Priroria.frmMain
        myNextForm.Show()
        Assert.Equal("Anna Berg", myNextForm.tbxYourName.Text)
        myNextForm.Close()
    End Sub
End Class
