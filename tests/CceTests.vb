''' <summary>
''' The menu's own jobs: CCE No. entry and edit, User Manual, Exit, and the start with no instrument.
''' Jobs that end the program run it as a child process.
''' </summary>
Public Class CceTests

    <Fact>
    Public Sub FirstStart_TwoEqualEntriesWriteCorrectionAndCurrentRatioAndEnd()
        NewFolder()
        Using program As New Child()
            ' Both boxes get 10201030; the asserts below expect its first four digits as at_10mm =
            ' 1.02 and its last four as at_02mm = 1.03.
            program.EnterCce("10201030")
            ' Exit code 0 shows the program ended by itself after the entry; Ended fails if it
            ' runs past 30 s.
            Assert.Equal(0, program.Ended())
        End Using
        Dim info() As Q3000.Module1.CalibrationInfo = ReadCorrection()
        Assert.Equal(Serial, info(0).deviceSerialNumber)
        Assert.Equal({1.02!, 1.03!}, {info(0).valueAdjustment.at_10mm, info(0).valueAdjustment.at_02mm})
        ' The entry is expected in the ratio file after a tab and before a carriage return.
        Assert.Contains(vbTab & "10201030" & vbCr, File.ReadAllText(RatioFile))
    End Sub

    <Fact>
    Public Sub Start_WithAllHundredPlacesTakenByOthersClearsThemForTheNewCce()
        NewFolder()
        Dim others As New List(Of Object)
        ' Fills 100 places with other serial numbers, three values each as WriteCorrection reads
        ' them, so no place is free for this instrument.
        For i As Integer = 1 To 100
            others.AddRange({"OTHER" & i, 1.0!, 1.0!})
        Next
        WriteCorrection(others.ToArray())
        Using program As New Child()
            ' Yes is answered before the entry screen; afterwards only the first place holds a
            ' serial number, the new one.
            program.Click("Yes")
            program.EnterCce("10201030")
            Assert.Equal(0, program.Ended())
        End Using
        Dim info() As Q3000.Module1.CalibrationInfo = ReadCorrection()
        Assert.Equal({Serial, Nothing}, {info(0).deviceSerialNumber, info(1).deviceSerialNumber})
    End Sub

    <Fact>
    Public Sub EditCce_WithAdminReplacesTheCceOfTheSameSerialNumber()
        NewFolder()
        ' This instrument's entry sits second with factors 1.0 and 1.0, which the edit screen
        ' shows as CCE 10001000.
        WriteCorrection("OTHER01", 1.1!, 1.2!, Serial, 1.0!, 1.0!)
        Using program As New Child()
            program.Click("Edit CCE No.")
            program.Window("SMA5000")
            program.Type("admin")
            program.Click("OK")
            program.Window("Current CCE No.: 10001000")
            program.EnterCce("09801020")
            Assert.Equal(0, program.Ended())
        End Using
        Dim info() As Q3000.Module1.CalibrationInfo = ReadCorrection()
        ' The entry keeps its second place and gets 09801020 as 0.98 and 1.02, while OTHER01 is
        ' untouched.
        Assert.Equal({"OTHER01", Serial, Nothing}, {info(0).deviceSerialNumber, info(1).deviceSerialNumber, info(2).deviceSerialNumber})
        Assert.Equal({1.1!, 1.2!, 0.98!, 1.02!}, {info(0).valueAdjustment.at_10mm, info(0).valueAdjustment.at_02mm,
                                                info(1).valueAdjustment.at_10mm, info(1).valueAdjustment.at_02mm})
    End Sub

    <Fact>
    Public Sub EditCce_AWrongPasswordIsRefused()
        NewFolder()
        OpenMenu()
        ' Click returns at once because the button's password box is modal and must be answered
        ' from this thread.
        Dim clicked As IAsyncResult = Click(Function() Forms.Form3.ButtonEditCCE)
        ' Admin differs from admin only in case, and is still refused.
        Answer("OK", "Admin")
        Assert.Equal("Invalid password. Please try again.", Answer("OK"))
        Finish(clicked)
        Assert.Null(OpenForm(Of Q3000.formCorrectionInput)())
        Assert.True(Eval(Function() Forms.Form3.Visible))
    End Sub

    <Fact>
    Public Sub CceEntry_RefusesEmptyNonIntegerAndUnequalEntriesAndCancelReturnsToTheMenu()
        NewFolder()
        OpenMenu()
        Dim clicked As IAsyncResult = Click(Function() Forms.Form3.ButtonEditCCE)
        Answer("OK", "admin")
        Finish(clicked)
        Dim entry As Q3000.formCorrectionInput = OpenForm(Of Q3000.formCorrectionInput)()
        Assert.Equal("Update CCE Current CCE No.: 10001000", Eval(Function() entry.Text & " " & entry.labelOldCCE.Text))
        ' Each row holds the first box, the second box and the expected message, going through the
        ' checks in turn: empty, non-integer, short, unequal.
        For Each tried() As String In {New String() {"", "12345678", "1st is a required field."},
                                       New String() {"1234567a", "1234567a", "1st must be an integer value."},
                                       New String() {"1234567", "1234567", "1st must be 8 digits."},
                                       New String() {"12345678", "12345679", "The input values do not match.  Please try again."}}
            Run(Sub()
                    entry.textboxRatio1.Text = tried(0)
                    entry.textboxRatio2.Text = tried(1)
                End Sub)
            clicked = Click(Function() entry.OK)
            Assert.Equal(tried(2), Answer("OK"))
            Finish(clicked)
            ' Each refusal leaves the entry screen open for another try.
            Assert.True(Eval(Function() entry.Visible))
        Next
        ' After the last refusal both boxes are found empty.
        Assert.Equal("", Eval(Function() entry.textboxRatio1.Text & entry.textboxRatio2.Text))
        Finish(Click(Function() entry.Cancel))
        Assert.True(Eval(Function() Forms.Form3.Visible And entry.IsDisposed))
        ' Cancel stores nothing, so the factor stays at the 1.0 that OpenMenu wrote.
        Assert.Equal(1.0!, ReadCorrection()(0).valueAdjustment.at_10mm)
    End Sub

    <Fact>
    Public Sub UserManual_WithNoPdfViewerSaysSo()
        NewFolder()
        OpenMenu()
        Dim clicked As IAsyncResult = Click(Function() Forms.Form3.ButUserM)
        Assert.Equal("Adobe Reader requested or missing the file.", Answer("OK"))
        Finish(clicked)
        Assert.True(Eval(Function() Forms.Form3.Visible))
    End Sub

    <Fact>
    Public Sub Exit_EndsTheProgram()
        NewFolder()
        ' With an entry for this serial already stored, the menu's Exit button is expected without
        ' a CCE entry first.
        WriteCorrection(Serial, 1.0!, 1.0!)
        Using program As New Child()
            program.Click("Exit")
            Assert.Equal(0, program.Ended())
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithNoInstrumentAsksAbortRetryIgnoreAndAbortEnds()
        ' instrument.txt puts the instrument on COM9, so the start finds none and shows Abort,
        ' Retry and Ignore.
        NewFolder("port COM9")
        WriteCorrection(Serial, 1.0!, 1.0!)
        Using program As New Child()
            program.Window("Retry")
            program.Window("Ignore")
            program.Click("Abort")
            Assert.Equal(0, program.Ended())
        End Using
        ' Abort ends the program before any ratio file is written.
        Assert.False(File.Exists(RatioFile))
    End Sub

End Class
