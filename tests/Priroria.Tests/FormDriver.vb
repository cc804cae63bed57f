Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as its user does: the saved settings, the file dialogs and the
''' message boxes, which a timer answers while a step runs.
''' </summary>
Module FormDriver

    ''' <summary>
    ''' A copy of a file from data/ in a new temporary folder, for a test to change.
    ''' </summary>
    Function CopyOfData(name As String) As String
        Dim myFolder As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)
        Directory.CreateDirectory(myFolder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name), Path.Combine(myFolder, name))
        Return Path.Combine(myFolder, name)
    End Function

    ''' <summary>
    ''' Sets the saved settings, then opens the main form as a start does.
    ''' </summary>
    Function OpenMainForm() As Priroria.frmMain
        With Global.Priroria.My.MySettings.Default
            .FilePath = ""
            .StatFilePath = ""
            .YourName = ""
            .QuestionLanguage = "ENGLISH"
            .AnswerLanguage = "SWEDISH"
        End With
        Dim myForm As New Priroria.frmMain
        Answering(Sub()
                      myForm.Show()
                      Application.DoEvents()
                  End Sub)
        Return myForm
    End Function

    ''' <summary>
    ''' Runs a step while a timer answers what it opens: a file dialog gets the file to choose
    ''' typed in and is opened, every other dialog or message box has its text noted and is closed.
    ''' Returns the noted texts.
    ''' </summary>
    Function Answering(myStep As Action, Optional fileToChoose As String = "") As List(Of String)
        Dim myMessages As New List(Of String)
        Dim myTimer As New Timer With {.Interval = 100}
        AddHandler myTimer.Tick, Sub()
                                     For Each myOpenForm As Form In Application.OpenForms.Cast(Of Form).ToList
                                         If TypeOf myOpenForm Is Priroria.frmMain Then Continue For
                                         Dim myOpen As Button = myOpenForm.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Open")
                                         If myOpen IsNot Nothing Then
                                             myOpenForm.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First.Text = fileToChoose
                                             myOpen.PerformClick()
                                         Else
                                             ' Mono's message box keeps its text in this field.
                                             Dim myTextField As FieldInfo = myOpenForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                             myMessages.Add(If(myTextField Is Nothing, myOpenForm.Text, CStr(myTextField.GetValue(myOpenForm))))
                                             myOpenForm.Close()
                                         End If
                                     Next
                                 End Sub
        myTimer.Start()
        Try
            myStep()
        Finally
            myTimer.Stop()
        End Try
        Return myMessages
    End Function

    ''' <summary>
    ''' A new .ods file whose content.xml holds the sheets given as table:table elements.
    ''' </summary>
    Function OdsWithSheets(sheets As String) As String
        Dim myPath As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".ods")
        Using myArchive As New Compression.ZipArchive(File.Create(myPath), Compression.ZipArchiveMode.Create)
            Using myWriter As New StreamWriter(myArchive.CreateEntry("content.xml").Open())
                myWriter.Write("<office:document-content xmlns:office=""urn:oasis:names:tc:opendocument:xmlns:office:1.0"" xmlns:table=""urn:oasis:names:tc:opendocument:xmlns:table:1.0"" xmlns:text=""urn:oasis:names:tc:opendocument:xmlns:text:1.0""><office:body><office:spreadsheet>" & sheets & "</office:spreadsheet></office:body></office:document-content>")
            End Using
        End Using
        Return myPath
    End Function

    ''' <summary>
    ''' Opens the main form and chooses a copy of data/Similar.ods as its language file.
    ''' </summary>
    Function OpenMainFormWithSimilar() As Priroria.frmMain
        Dim myForm As Priroria.frmMain = OpenMainForm()
        Answering(Sub() myForm.btnChooseFile.PerformClick(), CopyOfData("Similar.ods"))
        Return myForm
    End Function

    ''' <summary>
    ''' Calls a Private method of the form, such as an event handler with its sender and arguments.
    ''' </summary>
    Sub CallPrivate(myForm As Form, name As String, ParamArray arguments As Object())
        myForm.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(myForm, arguments)
    End Sub

    ''' <summary>
    ''' Reads a Private field of the form.
    ''' </summary>
    Function PrivateField(myForm As Form, name As String) As Object
        Return myForm.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(myForm)
    End Function

    ''' <summary>
    ''' Types a line into the question or answer box and presses Enter: the box sees the key first,
    ''' then ends the line as a multiline TextBox does under Mono, with LF alone.
    ''' </summary>
    Sub TypeLine(myForm As Priroria.frmMain, myBox As TextBox, text As String)
        myBox.AppendText(text)
        CallPrivate(myForm, myBox.Name & "_KeyPress", myBox, New KeyPressEventArgs(ControlChars.Cr))
        If Not myBox.ReadOnly Then myBox.AppendText(vbLf)
    End Sub
End Module
