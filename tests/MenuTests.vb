''' <summary>
''' The menu (Form3) as the program starts it, and the screens its buttons open.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub Start_LoadsTheCceOfTheConnectedInstrumentAndWritesCurrentRatio()
        NewFolder()
        ' Two entries are written, and only the second matches Serial, so its 0.985 and 1.012 are
        ' expected after Show.
        WriteCorrection("OTHER01", 1.1!, 1.2!, Serial, 0.985!, 1.012!)
        Run(Sub() Forms.Form3.Show())
        Assert.Equal(0.985, Q3000.Module1.CalE10, 3)
        Assert.Equal(1.012, Q3000.Module1.CalE02, 3)
        Assert.Equal(Serial, Q3000.Module1.SerNo)
        ' Each CCE is written times 1000 as four digits, preceded by a tab and followed by a
        ' carriage return: 0.985 and 1.012 give "09851012".
        Dim ratio As String = File.ReadAllText(RatioFile)
        Assert.Contains(vbTab & Serial & vbCr, ratio)
        Assert.Contains(vbTab & "09851012" & vbCr, ratio)
        Assert.True(Eval(Function() Forms.Form3.Visible))
        ' With a CCE found for the serial, no Form5 is showing.
        Assert.Null(OpenForm(Of Q3000.Form5)())
        ' A 0.2 mm value under 0.1 keeps its leading zeros.
        Run(Sub() Forms.Form3.Close())
        WriteCorrection(Serial, 0.985!, 0.05!)
        Run(Sub() Forms.Form3.Show())
        ' Only the CCE text changes: 0.05 gives "0050", and the rest of the file stays as before.
        Assert.Equal(ratio.Replace("09851012", "09850050"), File.ReadAllText(RatioFile))
    End Sub

    <Fact>
    Public Sub NucleicAcid_OpensTheMeasurementScreenAndItsExitReturnsToTheMenu()
        NewFolder()
        OpenMenu()
        Finish(Click(Function() Forms.Form3.Button1))
        Dim screen As Q3000.Formtest = OpenForm(Of Q3000.Formtest)()
        Assert.IsType(Of Q3000.Formtest)(screen)
        Assert.False(Eval(Function() Forms.Form3.Visible))
        Assert.Null(OpenForm(Of Q3000.Form2)())
        ' Exit asks a question, so the click stays unfinished until Answer clicks Yes.
        Dim closing As IAsyncResult = Click(Function() screen.ButtonExit)
        Assert.Equal("Continue to exit?", Answer("Yes"))
        Finish(closing)
        ' After Yes the menu is visible again and the screen is disposed, not just hidden.
        Assert.True(Eval(Function() Forms.Form3.Visible))
        Assert.True(Eval(Function() screen.IsDisposed))
    End Sub

    <Fact>
    Public Sub ProteinA280_OpensTheMeasurementScreenTitledProteinA280()
        NewFolder()
        OpenMenu()
        Finish(Click(Function() Forms.Form3.Button3))
        Dim screen As Q3000.Form4 = OpenForm(Of Q3000.Form4)()
        Assert.Equal("Protein A280", Eval(Function() screen.Text))
        Assert.True(Eval(Function() screen.ButtonBlank.Enabled))
        Assert.False(Eval(Function() Forms.Form3.Visible))
    End Sub

    <Fact>
    Public Sub Diagnostic_AfterBothQuestionsOpensTheMeasurementScreen()
        NewFolder()
        OpenMenu()
        Dim clicked As IAsyncResult = Click(Function() Forms.Form3.Button5)
        ' Button5 shows two dialogs in turn; the first is answered OK without its text being
        ' checked.
        Answer("OK")
        Assert.Equal("Continue the Diagnostic function?", Answer("OK"))
        Finish(clicked)
        Dim screen As Q3000.Formtest = OpenForm(Of Q3000.Formtest)()
        Assert.Equal("Diagnostic", Eval(Function() screen.Text))
        Assert.False(Eval(Function() Forms.Form3.Visible))
    End Sub

    <Fact>
    Public Sub MeasurementScreen_WithNoInstrumentClosesAndTheMenuStays()
        NewFolder()
        OpenMenu()
        SetInstrument("port COM9")
        ' With instrument.txt naming port COM9, the click shows a no-device message; Cancel leaves
        ' no screen open and the menu visible.
        Dim clicked As IAsyncResult = Click(Function() Forms.Form3.Button1)
        Assert.Equal("Do not find the device!", Answer("Cancel"))
        Finish(clicked)
        Assert.Null(OpenForm(Of Q3000.Formtest)())
        Assert.True(Eval(Function() Forms.Form3.Visible))
    End Sub

End Class
