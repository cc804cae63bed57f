''' <summary>
''' Translating a word list, and swapping the question and answer languages.
''' </summary>
Public Class LanguageTests

    <Fact>
    Public Sub TranslateWritesATranslationForEveryLine()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()
        myForm.rbuTranslate.Checked = True

        TypeLine(myForm, myForm.tbxQuestion, "house")
        TypeLine(myForm, myForm.tbxQuestion, "spaceship")

        ' Each question line gives one answer line: "house" is found and shown with its Swedish
        ' word, "spaceship" is not and gets a no-answer line; carriage returns are removed so
        ' either line ending matches.
        Assert.Equal("House = Hus" & vbLf & "??? = No answer stored for Swedish" & vbLf, myForm.tbxAnswer.Text.Replace(vbCr, ""))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub SwapExchangesTheLanguages()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()

        myForm.btnSwapLang.PerformClick()

        Assert.Equal({"Swedish", "English"}, {myForm.ddlQuestionLanguage.Text, myForm.ddlAnswerLanguage.Text})
        myForm.Close()
    End Sub
End Class
