' Drives the intensity check screen on the shared UI thread: each test writes lamp counts to
' instrument.txt, opens the check through the menu's prompts, clicks Measure and reads the eight
' grade labels and the table. SetInstrument changes the lamp between clicks, since instrument.txt
' is read again at every command.
Imports System.Reflection

''' <summary>
''' The intensity check (FormInt) reached from the menu's Check Intensity button.
''' </summary>
Public Class IntensityTests

    Private Function OpenCheck(ByVal lamp As String) As Q3000.FormInt
        NewFolder("lamp " & lamp)
        OpenMenu()
        Dim clicked As IAsyncResult = Click(Function() Forms.Form3.ButtIntensity)
        Answer("OK")
        Assert.Equal("Continue Check Intensity?", Answer("OK"))
        Finish(clicked)
        Return OpenForm(Of Q3000.FormInt)()
    End Function

    Private Function Grades(ByVal screen As Q3000.FormInt) As String
        ' Order is 260 and 280 at 1 mm, then at 0.2 mm, intensity grades before the slash and
        ' reproducibility after.
        Return Eval(Function() String.Join(" ", screen.L260Int10.Text, screen.L280Int10.Text, screen.L260Int02.Text, screen.L280Int02.Text, "/",
                                           screen.LabRep26010.Text, screen.LabRep28010.Text, screen.LabRep26002.Text, screen.LabRep28002.Text))
    End Function

    <Fact>
    Public Sub Check_WithAGoodLampPassesAndAddsARowOfCounts()
        Dim screen As Q3000.FormInt = OpenCheck("2500 2500 2500")
        Finish(Click(Function() screen.ButtonMeasure))
        Assert.Equal("Pass Pass Pass Pass / Pass Pass Pass Pass", Grades(screen))
        ' Cells are the row number, 260 and 280 at 1 mm, an empty column, then 260 and 280 at 0.2
        ' mm; with sample absorbance 0 each count equals the lamp value at both paths.
        Assert.Equal({"1|2500|2500||2500|2500"}, Rows(Function() screen.DataGridView1))
        Assert.True(Eval(Function() screen.ButtonMeasure.Enabled And screen.ButtonExit.Enabled))
    End Sub

    <Fact>
    Public Sub Check_GradesIntensityFrom1200To3100()
        ' Lamp values at 260 and 280 nm sit on the limits 1200 and 3100 and pass; 1199 and 3101,
        ' just outside, fail.
        Dim screen As Q3000.FormInt = OpenCheck("1200 3100 2500")
        Finish(Click(Function() screen.ButtonMeasure))
        Assert.Equal("Pass Pass Pass Pass", Grades(screen).Substring(0, 19))
        SetInstrument("lamp 1199 3101 2500")
        Finish(Click(Function() screen.ButtonMeasure))
        Assert.Equal("Fail Fail Fail Fail", Grades(screen).Substring(0, 19))
        SetInstrument("lamp 1000 1000 1000")
        Finish(Click(Function() screen.ButtonMeasure))
        ' The newest row comes first, and rows are numbered by measurement.
        Assert.Equal({"3|1000|1000||1000|1000", "2|1199|3101||1199|3101", "1|1200|3100||1200|3100"}, Rows(Function() screen.DataGridView1))
    End Sub

    <Fact>
    Public Sub Check_FailsReproducibilityWhenTheSpreadIsOver100()
        Dim screen As Q3000.FormInt = OpenCheck("2500 2500 2500")
        Finish(Click(Function() screen.ButtonMeasure))
        SetInstrument("lamp 2600 2500 2500")
        Finish(Click(Function() screen.ButtonMeasure))
        Finish(Click(Function() screen.ButtonMeasure))
        ' 260 counts are now 2500, 2600, 2600, a spread of 100, which still passes.
        Assert.Equal("Pass Pass Pass Pass / Pass Pass Pass Pass", Grades(screen))
        SetInstrument("lamp 2400 2500 2500")
        Finish(Click(Function() screen.ButtonMeasure))
        ' Adding 2400 widens the 260 spread to 200, failing both 260 grades, while 280 stays at
        ' 2500 and passes.
        Assert.Equal("Pass Pass Pass Pass / Fail Pass Fail Pass", Grades(screen))
    End Sub

    <Fact>
    Public Sub Check_AfterADataOrSerialErrorSaysSoAndKeepsTheTable()
        Dim screen As Q3000.FormInt = OpenCheck("2500 2500 2500")
        Finish(Click(Function() screen.ButtonMeasure))
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' Setting the private ReceiveData to ready and calling GetaSampleData directly gives it a
        ' reply that is not three counts, expected to end in Error 6.
        GetType(Q3000.FormInt).GetField("ReceiveData", flags).SetValue(screen, "ready")
        Dim clicked As IAsyncResult = Start(Sub() GetType(Q3000.FormInt).GetMethod("GetaSampleData", flags).Invoke(screen, Nothing))
        Assert.Equal("Q3000  Error 6:   Data error.", Answer("OK"))
        Finish(clicked)
        ' COM9 leaves no instrument on the program's port, so the next Measure fails.
        SetInstrument("port COM9")
        clicked = Click(Function() screen.ButtonMeasure)
        Assert.StartsWith("Intensity check error, save and clear the data", Answer("OK"))
        Finish(clicked)
        Assert.Equal({"1|2500|2500||2500|2500"}, Rows(Function() screen.DataGridView1))
        ' After both errors the first row remains and the screen and its buttons are enabled
        ' again.
        Assert.True(Eval(Function() screen.Enabled And screen.ButtonMeasure.Enabled And screen.ButtonExit.Enabled))
    End Sub

    <Fact>
    Public Sub ExportToExcel_WritesTheCountsToBook1()
        Dim screen As Q3000.FormInt = OpenCheck("2500 2400 2500")
        Finish(Click(Function() screen.ButtonMeasure))
        Dim clicked As IAsyncResult = Click(Function() screen.ButtonReport)
        Assert.Equal("Export data to Excel?", Answer("Yes"))
        Finish(clicked)
        Dim lines() As String = File.ReadAllLines("Book1.csv")
        ' The row number is not exported, each filled cell is quoted, and the empty grid column
        ' becomes an empty field.
        Assert.Equal("""260 1mm "",""280 1mm "",,""260 0.2mm "",""280 0.2mm """, lines(0))
        Assert.Equal("""2500"",""2400"",,""2500"",""2400""", lines(1))
    End Sub

    <Fact>
    Public Sub ClearData_AfterItsYesResetsLabelsAndTable()
        Dim screen As Q3000.FormInt = OpenCheck("1000 1000 1000")
        Finish(Click(Function() screen.ButtonMeasure))
        Dim clicked As IAsyncResult = Click(Function() screen.ButtonCleanData)
        Assert.Equal("Continue to delete the data?", Answer("Yes"))
        Finish(clicked)
        Assert.Equal("Pass Pass Pass Pass / Pass Pass Pass Pass", Grades(screen))
        ' Clearing leaves one row of six empty cells and resets every grade to Pass.
        Assert.Equal({"|||||"}, Rows(Function() screen.DataGridView1))
    End Sub

    <Fact>
    Public Sub Exit_AfterItsYesReturnsToTheMenu()
        Dim screen As Q3000.FormInt = OpenCheck("2500 2500 2500")
        Dim clicked As IAsyncResult = Click(Function() screen.ButtonExit)
        Assert.Equal("Continue to exit?", Answer("Yes"))
        Finish(clicked)
        ' Yes closes and disposes the check screen and shows the menu again.
        Assert.True(Eval(Function() Forms.Form3.Visible And screen.IsDisposed))
    End Sub

End Class
