Imports System.Reflection

''' <summary>
''' The measurement screen (Formtest) reached from the menu's Nucleic Acid button.
''' </summary>
Public Class MeasureTests

    ''' <summary>Opens the screen from the menu and takes a blank with no sample.</summary>
    Private Function BlankedScreen() As Q3000.Formtest
        ' The blank is taken while instrument.txt holds "sample 0 0 0". Later calls to
        ' SetInstrument rewrite that file, so the next measurement reads new values.
        NewFolder("sample 0 0 0")
        OpenMenu()
        ' Finish waits until the click handler has returned on the UI thread, so the screen is
        ' already open when OpenForm looks for it.
        Finish(Click(Function() Forms.Form3.Button1))
        Dim screen As Q3000.Formtest = OpenForm(Of Q3000.Formtest)()
        Finish(Click(Function() screen.ButtonBlank))
        Return screen
    End Function

    <Fact>
    Public Sub BlankThenMeasure_ShowsBothPathsAndAddsRowsNewestFirst()
        Dim screen As Q3000.Formtest = BlankedScreen()
        Assert.True(Eval(Function() screen.ButtonMeasure.Enabled))
        SetInstrument("sample 2.0 1.0 0.1")
        Finish(Click(Function() screen.ButtonMeasure))
        ' All six boxes are read in one call on the UI thread, so their values come from the same
        ' moment.
        Dim shown() As String = Eval(Function() New String() {screen.TextBox26010.Text, screen.TextBox28010.Text, screen.TextBoxcon10.Text,
                                                             screen.TextBox26002.Text, screen.TextBox28002.Text, screen.TextBoxCon02.Text})
        Assert.Equal(2.0, CDbl(shown(0)), 2)
        Assert.Equal(1.0, CDbl(shown(1)), 2)
        Assert.Equal("2.00", shown(2))
        ' The 0.2 mm readings are compared to one decimal only, while the 1 mm readings above use
        ' two.
        Assert.Equal(2.0, CDbl(shown(3)), 1)
        Assert.Equal(1.0, CDbl(shown(4)), 1)
        Assert.Equal(2.0, CDbl(shown(5)), 1)
        ' Each row holds the number, the two 1 mm values, one empty cell and the two 0.2 mm
        ' values, as the boxes show them.
        Assert.Equal({"1|" & shown(0) & "|" & shown(1) & "||" & shown(3) & "|" & shown(4)}, Rows(Function() screen.DataGridView1))
        SetInstrument("sample 1.0 0.5 0")
        Finish(Click(Function() screen.ButtonMeasure))
        Dim table() As String = Rows(Function() screen.DataGridView1)
        Assert.Equal(2, table.Length)
        ' The newest measurement becomes row 0: number 2 with A260 1.0, placed above the first row
        ' with 2.0.
        Assert.StartsWith("2|1.0", table(0))
        Assert.StartsWith("1|2.0", table(1))
        Assert.True(Eval(Function() screen.ButtonBlank.Enabled And screen.ButtonExit.Enabled))
    End Sub

    <Fact>
    Public Sub ExportToExcel_WritesTheTableToBook1()
        Dim screen As Q3000.Formtest = BlankedScreen()
        SetInstrument("sample 2.0 1.0 0")
        Finish(Click(Function() screen.ButtonMeasure))
        ' Click returns at once because the handler waits on a question; Answer clicks Yes from
        ' the test thread before Finish waits.
        Dim clicked As IAsyncResult = Click(Function() screen.ButtonReport)
        Assert.Equal("Export data to Excel?", Answer("Yes"))
        Finish(clicked)
        ' The relative name resolves in the working folder that NewFolder made current.
        Dim lines() As String = File.ReadAllLines("Book1.csv")
        Assert.Equal("""No."",""A260 1 mm"",""A280 1 mm"",,""A260 0.2 mm"",""A280 0.2 mm""", lines(0))
        ' The 0.2 mm cells are matched by pattern: 1.000 to 2.999 for A260 and 0.000 to 1.999 for
        ' A280.
        Assert.Matches("^""1"",""2\.0\d\d"",""1\.0\d\d"",,""[12]\.\d{3}"",""[01]\.\d{3}""$", lines(1))
        Assert.StartsWith("""Date: "",,", lines(5))
    End Sub

    <Fact>
    Public Sub ClearData_AfterItsYesEmptiesTheTable()
        Dim screen As Q3000.Formtest = BlankedScreen()
        SetInstrument("sample 1.0 0.5 0")
        Finish(Click(Function() screen.ButtonMeasure))
        Finish(Click(Function() screen.ButtonMeasure))
        Dim clicked As IAsyncResult = Click(Function() screen.ButtonCleanData)
        Assert.Equal("Continue to delete the data?", Answer("No"))
        Finish(clicked)
        Assert.Equal(2, Rows(Function() screen.DataGridView1).Length)
        clicked = Click(Function() screen.ButtonCleanData)
        Answer("Yes")
        Finish(clicked)
        ' Clearing leaves one row of six empty cells rather than no rows, and numbering restarts
        ' at 1.
        Assert.Equal({"|||||"}, Rows(Function() screen.DataGridView1))
        Finish(Click(Function() screen.ButtonMeasure))
        Assert.StartsWith("1|", Rows(Function() screen.DataGridView1)(0))
    End Sub

    ''' <summary>
    ''' Invokes a private instance method by name on the UI thread and returns its result; the
    ''' arguments are passed in order.
    ''' </summary>
    Private Function CallOn(ByVal screen As Q3000.Formtest, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return Eval(Function() GetType(Q3000.Formtest).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen, args))
    End Function

    ''' <summary>
    ''' Reads a private field by name on the calling thread, not through Eval.
    ''' </summary>
    Private Function FieldOf(ByVal screen As Q3000.Formtest, ByVal name As String) As Object
        Return GetType(Q3000.Formtest).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(screen)
    End Function

    Private Sub SetReply(ByVal screen As Q3000.Formtest, ByVal reply As String)
        ' ReceiveData holds the reply text the parsing methods read, so a reply can be fed without
        ' the instrument.
        GetType(Q3000.Formtest).GetField("ReceiveData", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(screen, reply)
    End Sub

    <Fact>
    Public Sub Reply_MinusReadsAsZeroAndAbsorbanceIsMinusLog10OfSampleOverBlank()
        NewFolder()
        Dim screen As Q3000.Formtest = Eval(Function() New Q3000.Formtest())
        ' GetAbs(1000, 100) is -log10(100 / 1000) = 1; equal arguments give 0.
        Assert.Equal(1.0!, CSng(CallOn(screen, "GetAbs", 1000.0!, 100.0!)), 4)
        Assert.Equal(0.0!, CSng(CallOn(screen, "GetAbs", 2500.0!, 2500.0!)))
        SetReply(screen, "-9990500-123")
        ' Each "-" becomes "0", keeping the reply at twelve characters.
        CallOn(screen, "TransferReceiveData")
        Assert.Equal("099905000123", FieldOf(screen, "ReceiveData"))
        ' The twelve characters split into three four-digit numbers: 0999, 0500 and 0123 go to
        ' blank_a260, blank_a380 and blank_a280, in that order.
        CallOn(screen, "GetaBlankData")
        Assert.Equal({999, 500, 123}, {FieldOf(screen, "blank_a260"), FieldOf(screen, "blank_a380"), FieldOf(screen, "blank_a280")})
    End Sub

    <Fact>
    Public Sub Reply_ThatIsNoNumberGivesTheDataTypeErrorAndTheProgramGoesOn()
        NewFolder()
        Dim screen As Q3000.Formtest = Eval(Function() New Q3000.Formtest())
        SetReply(screen, "ready")
        ' Start is needed because the method shows a modal error dialog and returns only after
        ' Answer clicks OK.
        Dim called As IAsyncResult = Start(Sub() CallOn(screen, "GetaBlankData10"))
        Assert.Equal("Q3000  Error 5:   Data type error.", Answer("OK"))
        Finish(called)
        Assert.Equal(0, FieldOf(screen, "blank_b260"))
        called = Start(Sub() CallOn(screen, "GetaSampleData"))
        Assert.Equal("Q3000  Error 6:   Data error.", Answer("OK"))
        Finish(called)
    End Sub

    <Fact>
    Public Sub Reply_ASecondDataEventWithNothingToReadKeepsTheReply()
        NewFolder()
        Dim screen As Q3000.Formtest = Eval(Function() New Q3000.Formtest())
        ' The port is opened on the UI thread before the data handler is called directly with no
        ' event arguments.
        Run(Sub()
                screen.SerialPort1.PortName = "COM3"
                screen.SerialPort1.Open()
            End Sub)
        SetReply(screen, "250025002500")
        CallOn(screen, "SerialPort1_DataReceived", screen.SerialPort1, Nothing)
        Assert.Equal("250025002500", FieldOf(screen, "ReceiveData"))
    End Sub

End Class
