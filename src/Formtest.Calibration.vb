' Runs the sample, blank and calibration actions of a form that drives an instrument over
' SerialPort1. Each reading handler opens the port, writes a command string and polls ReceiveFlag
' every 100 ms until it is 1. It then passes ReceiveData through TransferReceiveData and on to the
' sample or blank routines. Displayed values scale the a readings by 50 and CalE02 and the b
' readings by 10 and CalE10, and subtract the 380 reading when dual-wave is checked. CalE02 and
' CalE10 are the active coefficients, TemCalE02 and TemCalE10 the last saved or loaded ones, and
' FileName holds them as two lines in that order. Recorded arrays sized by nR_Number are averaged,
' or rescaled to the current coefficients, on request.
Imports System
Imports System.IO
Imports System.IO.StringReader
Imports System.Object
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading


Partial Public Class Formtest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes one sample reading, shows absorbances, ratio and concentration, and passes the result
    ''' to RecordData. The form and its main controls stay disabled until one of the exits at L0,
    ''' 998 or L1 enables them again.
    ''' </summary>
    Private Sub ButtonLCon_Click(sender As Object, e As EventArgs)
        Dim SampleType As Integer

        Me.Enabled = False

        On Error GoTo L1

        ' Numbering restarts whenever the ID changes. For example, two clicks with ID "A" give
        ' numbers 1 and 2, and then changing to "B" gives 1. An empty ID box becomes "My Sample"
        ' before it is compared next time.
        If PreviousSamID <> TextBoxSampleID.Text Then
            If TextBoxSampleID.Text = "" Then
                TextBoxSampleID.Text = "My Sample"
            End If
            CurrentSamID = TextBoxSampleID.Text
            SamNo = 0
        End If
        SamNo = SamNo + 1

        TextBoxSampleID.Text = CurrentSamID
        TextBoxNo.Text = SamNo
        PreviousSamID = TextBoxSampleID.Text


        ButtonMeasure.Enabled = False
        ButtonBlank.Enabled = False
        ButtonReport.Enabled = False
        ButtonExit.Enabled = False

        ComboBoxSampleType.Enabled = False

        ' SampleType is the concentration factor. Any other combo text leaves it at 0, so the
        ' concentration shows 0.0.
        If ComboBoxSampleType.Text = "dsDNA" Then
            SampleType = 50
        ElseIf ComboBoxSampleType.Text = "ssDNA" Then
            SampleType = 33
        ElseIf ComboBoxSampleType.Text = "RNA" Then
            SampleType = 40
        End If

        If SerialPort1.IsOpen = False Then

            SerialPort1.Open()
        End If

        Dim str2260 As String
        str2260 = " asp03"
        SerialPort1.Write(str2260)

        SleepNum = 0

        ' The loop ends only when ReceiveFlag becomes 1. After 50 polls of 100 ms (about 5 s) the
        ' OK-only box always returns vbOK, so a timeout always jumps to L0.
        Do Until ReceiveFlag = 1
            Thread.Sleep(100)
            SleepNum = SleepNum + 1
            If SleepNum > 50 Then
                If MsgBox("Q3000  Error1 :   USB connection error, unplug and plug USB cable", 0, "Q3000") = vbOK Then
                    GoTo L0
                End If
            End If
        Loop

        ' The flag is cleared so that the next wait in any handler needs a fresh reply.
        ReceiveFlag = 0

        If ReceiveData <> "" Then

            Call TransferReceiveData()

            ' The raw reply shows only briefly; the branches below overwrite this box.
            TextBox26010.Text = ReceiveData
            GetaSampleData()
            Call CalculateAbs()

            If CheckBoxDualwave.Checked = False Then

                ' Above 300 the b readings scaled by 10 and CalE10 are shown; otherwise the a
                ' readings scaled by 50 and CalE02. For example, abs_a260 = 0.02 with CalE02 = 1
                ' shows 1.000, and dsDNA gives 1.000 * 50 = 50.0.
                If sample_a260 > 300 Then

                    TextBox26010.Text = Format(abs_b260 * 10 * CalE10, "0.000")
                    TextBox28010.Text = Format(abs_b280 * 10 * CalE10, "0.000")
                    ' The ratio needs no scale factor, because the factor 10 and CalE10 appear in
                    ' both terms and cancel.
                    TextBox38010.Text = Format(abs_b260 / abs_b280, "0.000")
                    TextBoxcon10.Text = Format(abs_b260 * 10 * CalE10 * SampleType, "0.0")

                Else

                    TextBox26010.Text = Format(abs_a260 * 50 * CalE02, "0.000")
                    TextBox28010.Text = Format(abs_a280 * 50 * CalE02, "0.000")
                    TextBox38010.Text = Format(abs_a260 / abs_a280, "0.000")
                    TextBoxcon10.Text = Format(abs_a260 * 50 * CalE02 * SampleType, "0.0")

                End If
            Else

                ' Dual-wave subtracts the 380 reading as a baseline before scaling. For example,
                ' abs_a260 = 0.03 and abs_a380 = 0.01 with CalE02 = 1 give (0.02) * 50 = 1.000,
                ' and dsDNA gives 50.0.
                If sample_a260 > 300 Then

                    TextBox26010.Text = Format((abs_b260 - abs_b380) * 10 * CalE10, "0.000")
                    TextBox28010.Text = Format((abs_b280 - abs_b380) * 10 * CalE10, "0.000")
                    TextBox38010.Text = Format((abs_b260 - abs_b380) / (abs_b280 - abs_b380), "0.000")
                    TextBoxcon10.Text = Format((abs_b260 - abs_b380) * 10 * CalE10 * SampleType, "0.0")

                Else

                    TextBox26010.Text = Format((abs_a260 - abs_a380) * 50 * CalE02, "0.000")
                    TextBox28010.Text = Format((abs_a280 - abs_a380) * 50 * CalE02, "0.000")
                    TextBox38010.Text = Format((abs_a260 - abs_a380) / (abs_a280 - abs_a380), "0.000")
                    TextBoxcon10.Text = Format((abs_a260 - abs_a380) * 50 * CalE02 * SampleType, "0.0")
                End If
            End If

            Call RecordData()

        Else
            ' An empty reply skips the display and RecordData, but the form is still re-enabled
            ' below.
            MsgBox("Q3000  Error 1: USB connection error, unplug and plug USB cable", 0, "Q3000")
        End If


        ' The port is closed here on the normal path, and at L0 after a timeout or an error.
        If SerialPort1.IsOpen = True Then

            SerialPort1.Close()
        End If


L0:
998:
        ' Normal, timeout and error paths all pass through here. DoEvents processes pending window
        ' messages before the controls are enabled again.
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
        Application.DoEvents()


        Me.Enabled = True

        ButtonMeasure.Enabled = True
        ButtonBlank.Enabled = True
        ButtonReport.Enabled = True
        ButtonExit.Enabled = True

        ComboBoxSampleType.Enabled = True

        ' Exit Sub keeps the normal path from falling into the L1 error message.
        Exit Sub


' Any runtime error above lands here, and the form is then made usable again at 998.
L1:
        MsgBox("Q3000 Error1: USB connection error, unplug and plug USB cable", 0, "Q3000")
        GoTo 998


    End Sub
    ''' <summary>
    ''' The Help checkbox turns every tooltip of ToolTip1 on or off together.
    ''' </summary>
    Private Sub CheckBoxHelp_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHelp.CheckedChanged
        If CheckBoxHelp.Checked = False Then
            ToolTip1.Active = False
        Else
            ToolTip1.Active = True
        End If

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        ' SerialPort.Open throws InvalidOperationException if the port is already open, so this
        ' click expects it closed.
        SerialPort1.Open()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)
        SerialPort1.Dispose()
    End Sub

    Private Sub Button7_Click_1(sender As Object, e As EventArgs)
        SerialPort1.Close()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)

        Dim str2260 As String


        ' Sends the fixed text "xx" to the open port. Write throws InvalidOperationException when
        ' the port is closed.
        str2260 = "xx"

        SerialPort1.Write(str2260)
    End Sub

    Private Sub Label25_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Checked applies the saved coefficients and unchecked resets both to 1, which shows unscaled
    ''' values. The boxes are then refilled with the single-wave formula. For example, abs_b260 =
    ''' 0.1 shows 1.200 with TemCalE10 = 1.2, and 1.000 when unchecked.
    ''' </summary>
    Private Sub CheckBoxCali_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxCali.CheckedChanged

        If CheckBoxCali.Checked = True Then

            CalE02 = TemCalE02
            CalE10 = TemCalE10
            TextBoxcoef10.Text = TemCalE10
            TextBoxCoef02.Text = TemCalE02

        Else

            CalE10 = 1
            CalE02 = 1
            TextBoxcoef10.Text = 1
            TextBoxCoef02.Text = 1

        End If

        TextBox26010.Text = Format(abs_b260 * 10 * CalE10, "0.000")
        TextBox28010.Text = Format(abs_b280 * 10 * CalE10, "0.000")
        ' The 380 boxes here are scaled by 10 or 50 only, not by the coefficients.
        TextBox38010.Text = Format(abs_b380 * 10, "0.000")

        TextBox26002.Text = Format(abs_a260 * 50 * CalE02, "0.000")
        TextBox28002.Text = Format(abs_a280 * 50 * CalE02, "0.000")
        TextBox38002.Text = Format(abs_a380 * 50, "0.000")


    End Sub

    Private Sub CheckBoxStartCal_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonSaveCal_Click(sender As Object, e As EventArgs) Handles ButtonSaveCal.Click


        Dim answer As DialogResult
        Dim myreadwrite As StreamWriter

        On Error GoTo L0
        ' The default button is No, so pressing Enter does not save.
        answer = MessageBox.Show("Continue to save calibrate data?", "Q3000", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)


        Select Case answer
            Case System.Windows.Forms.DialogResult.Yes

                ' CDbl parses the boxes with the current culture. Non-numeric text raises an error
                ' and goes to L0 before anything is written.
                CalE02 = CDbl(TextBoxCoef02.Text)
                CalE10 = CDbl(TextBoxcoef10.Text)

                myreadwrite = New StreamWriter(New FileStream(FileName, FileMode.OpenOrCreate, FileAccess.Write))

                ' CalE02 is written first and CalE10 second, which is the order Button2_Click_2
                ' reads them back.
                myreadwrite.WriteLine(CalE02)
                myreadwrite.WriteLine(CalE10)

                myreadwrite.Close()



                ' Updating the Tem copies lets CheckBoxCali apply these saved values again later.
                TemCalE02 = CalE02
                TemCalE10 = CalE10

        End Select

        Exit Sub
L0:
111:
        MsgBox("Turn UAC off before use this function", 0, "Q3000")


    End Sub


    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' The two Select Case blocks test opposite conditions, so exactly one refill runs. Here the
    ''' 380 boxes are scaled by the coefficients too. For example, abs_a260 = 0.03 and abs_a380 =
    ''' 0.01 with CalE02 = 1 show 1.000 when checked and 1.500 when unchecked.
    ''' </summary>
    Private Sub CheckBoxDualwave_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDualwave.CheckedChanged

        Select Case CheckBoxDualwave.Checked
            Case True

                TextBox26010.Text = Format((abs_b260 - abs_b380) * 10 * CalE10, "0.000")
                TextBox28010.Text = Format((abs_b280 - abs_b380) * 10 * CalE10, "0.000")
                TextBox38010.Text = Format(abs_b380 * 10 * CalE10, "0.000")
                TextBoxcon10.Text = Format((abs_b260 - abs_b380) * 10 * CalE10 * con, "0.0")

                TextBox26002.Text = Format((abs_a260 - abs_a380) * 50 * CalE02, "0.000")
                TextBox28002.Text = Format((abs_a280 - abs_a380) * 50 * CalE02, "0.000")
                TextBox38002.Text = Format(abs_a380 * 50 * CalE02, "0.000")
                TextBoxCon02.Text = Format((abs_a260 - abs_a380) * 50 * CalE02 * con, "0.0")
        End Select

        Select Case Not CheckBoxDualwave.Checked
            Case True

                TextBox26010.Text = Format(abs_b260 * 10 * CalE10, "0.000")
                TextBox28010.Text = Format(abs_b280 * 10 * CalE10, "0.000")
                TextBox38010.Text = Format(abs_b380 * 10 * CalE10, "0.000")
                TextBoxcon10.Text = Format(abs_b260 * 10 * CalE10 * con, "0.0")

                TextBox26002.Text = Format(abs_a260 * 50 * CalE02, "0.000")
                TextBox28002.Text = Format(abs_a280 * 50 * CalE02, "0.000")
                TextBox38002.Text = Format(abs_a380 * 50 * CalE02, "0.000")
                TextBoxCon02.Text = Format(abs_a260 * 50 * CalE02 * con, "0.0")
        End Select


    End Sub

    Private Sub Label260_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Loads the coefficients from FileName and copies them to Databackup. It then shows them and
    ''' stores them as the Tem values, so CheckBoxCali reapplies them.
    ''' </summary>
    Private Sub Button2_Click_2(sender As Object, e As EventArgs) Handles Button2.Click
        Dim answer As DialogResult
        Dim myread As StreamReader
        Dim myreadwrite As StreamWriter


        On Error GoTo L0
        answer = MessageBox.Show("Continue to load default calibrate data?", "Q3000", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)


        Select Case answer
            Case System.Windows.Forms.DialogResult.Yes

                myread = New StreamReader(New FileStream(FileName, FileMode.Open, FileAccess.Read))

                ' The first line is CalE02 and the second is CalE10. Each string is converted to
                ' Double on assignment, and text that is not a number raises an error that goes to
                ' L0.
                CalE02 = myread.ReadLine
                CalE10 = myread.ReadLine

                myread.Close()

                myreadwrite = New StreamWriter(New FileStream(Databackup, FileMode.OpenOrCreate, FileAccess.Write))

                myreadwrite.WriteLine(CalE02)
                myreadwrite.WriteLine(CalE10)

                myreadwrite.Close()

                TextBoxCoef02.Text = CalE02
                TextBoxcoef10.Text = CalE10

                TemCalE02 = CalE02
                TemCalE10 = CalE10

        End Select

        Exit Sub
L0:
111:
        ' The reader is closed only if it was created, so a failed open still reaches the message.
        If myread IsNot Nothing Then myread.Close()
        MsgBox("Turn UAC off before use this function", 0, "Q3000")

    End Sub

    ''' <summary>
    ''' Averages each of the six intensity arrays over indices 0 through nR_Number - 1. For example,
    ''' values 100 and 102 with nR_Number = 2 show 101. With nR_Number = 0 the loop is skipped and 0
    ''' / 0 gives NaN, because / on Integers returns a Double.
    ''' </summary>
    Private Sub ButIntenEv_Click(sender As Object, e As EventArgs) Handles ButIntenEv.Click
        Dim a26010, a38010, a28010 As Integer
        Dim a26002, a38002, a28002 As Integer


        Const firstIndex As Integer = 0
        Dim lastIndex As Integer


        lastIndex = nR_Number - 1

        For iin = firstIndex To lastIndex

            ' Sums cover the recorded indices 0 through nR_Number - 1 in Integer variables. A total
            ' above 2,147,483,647 raises OverflowException.
            a26010 = a26010 + Inten260_10(iin)
            a38010 = a38010 + Inten380_10(iin)
            a28010 = a28010 + Inten280_10(iin)

            a26002 = a26002 + Inten260_02(iin)
            a38002 = a38002 + Inten380_02(iin)
            a28002 = a28002 + Inten280_02(iin)

        Next

        TB26_10.Text = a26010 / nR_Number
        TB38_10.Text = a38010 / nR_Number
        TB28_10.Text = a28010 / nR_Number

        TB26_02.Text = a26002 / nR_Number
        TB38_02.Text = a38002 / nR_Number
        TB28_02.Text = a28002 / nR_Number

    End Sub

    ''' <summary>
    ''' Rescales every stored record to the current coefficients and redraws the grid with the
    ''' newest record first. It covers indices nR_Number down to 0, which is one index more than
    ''' ButIntenEv averages.
    ''' </summary>
    Private Sub ButtonRe_calculate_Click(sender As Object, e As EventArgs) Handles ButtonRe_calculate.Click

        Dim i As Integer
        Const firstIndex As Integer = 1
        Dim lastIndex As Integer
        Dim h As Integer


        ' The grid gets one row per index 0 through nR_Number.
        If (nR_Number + 1) >= 1 Then
            DataGridView1.RowCount = nR_Number + 1
        End If


        lastIndex = nR_Number + 1

        ' With i running from 1 to nR_Number + 1, the index nR_Number + 1 - i runs from nR_Number
        ' down to 0. Every stored field must parse as a number, since CDbl throws and this handler
        ' has no error trap.
        For i = firstIndex To lastIndex

            ' Stored values are overwritten in place, brought from the coefficient that each
            ' record stands at to the current one. For example, 1.000 recorded with CalE10 = 1
            ' becomes 1.100 with CalE10 = 1.1, and stays 1.100 on the next click.
            nR_SampleID(nR_Number + 1 - i) = Format(CDbl(nR_SampleID(nR_Number + 1 - i)) * CalE10 / nR_CalE10(nR_Number + 1 - i), "0.000")

            nR_IDNo(nR_Number + 1 - i) = Format(CDbl(nR_IDNo(nR_Number + 1 - i)) * CalE10 / nR_CalE10(nR_Number + 1 - i), "0.000")

            nR_SampleType(nR_Number + 1 - i) = Format(CDbl(nR_SampleType(nR_Number + 1 - i)) * CalE10 / nR_CalE10(nR_Number + 1 - i), "0.000")
            ' The stored coefficient is replaced only after the three values above are scaled by
            ' the old one. Reversing this order would divide by the new value and change nothing.
            nR_CalE10(nR_Number + 1 - i) = CalE10

            nR_Abs260(nR_Number + 1 - i) = Format(CDbl(nR_Abs260(nR_Number + 1 - i)) * CalE02 / nR_CalE02(nR_Number + 1 - i), "0.000")

            nR_Abs280(nR_Number + 1 - i) = Format(CDbl(nR_Abs280(nR_Number + 1 - i)) * CalE02 / nR_CalE02(nR_Number + 1 - i), "0.000")

            nR_260280(nR_Number + 1 - i) = Format(CDbl(nR_260280(nR_Number + 1 - i)) * CalE02 / nR_CalE02(nR_Number + 1 - i), "0.000")
            ' Same order as above: the CalE02-scaled fields use the old nR_CalE02 before it is
            ' overwritten.
            nR_CalE02(nR_Number + 1 - i) = CalE02

        Next


        For h = firstIndex To lastIndex

            ' Grid row h - 1 shows index nR_Number + 1 - h under the label nR_Number + 2 - h. For
            ' example, with nR_Number = 2, row 0 shows index 2 labelled "3" and row 2 shows index
            ' 0 labelled "1". Columns 4, 8 and 12 are left unchanged.
            DataGridView1.Item(0, h - 1).Value = CStr(nR_Number + 2 - h)
            DataGridView1.Item(1, h - 1).Value = nR_SampleID(nR_Number + 1 - h)
            DataGridView1.Item(2, h - 1).Value = nR_IDNo(nR_Number + 1 - h)
            DataGridView1.Item(3, h - 1).Value = nR_SampleType(nR_Number + 1 - h)
            DataGridView1.Item(5, h - 1).Value = nR_Abs260(nR_Number + 1 - h)
            DataGridView1.Item(6, h - 1).Value = nR_Abs280(nR_Number + 1 - h)
            DataGridView1.Item(7, h - 1).Value = nR_260280(nR_Number + 1 - h)
            DataGridView1.Item(9, h - 1).Value = Inten260_10(nR_Number + 1 - h)
            DataGridView1.Item(10, h - 1).Value = Inten380_10(nR_Number + 1 - h)
            DataGridView1.Item(11, h - 1).Value = Inten280_10(nR_Number + 1 - h)
            DataGridView1.Item(13, h - 1).Value = Inten260_02(nR_Number + 1 - h)
            DataGridView1.Item(14, h - 1).Value = Inten380_02(nR_Number + 1 - h)
            DataGridView1.Item(15, h - 1).Value = Inten280_02(nR_Number + 1 - h)

        Next

    End Sub

    ''' <summary>
    ''' Takes both blank readings in sequence. {MU700} comes before the 02 reading and {MD700}
    ''' before the 10 reading, each followed by an 800 ms pause and a close and reopen of the port.
    ''' The port must be free, because the handler reopens it itself.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click, ButtonBlank.Click


        '  initial blank raw data


        On Error GoTo L1

        Me.Enabled = False

        If SerialPort1.IsOpen = False Then

            SerialPort1.Open()
        End If

        Dim str2260 As String

        str2260 = "{MU700}"
        SerialPort1.Write(str2260)
        Thread.Sleep(800)

        SerialPort1.Close()
        Thread.Sleep(100)

        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
        End If

        str2260 = "{asp02}"

        SerialPort1.Write(str2260)


        ' This wait allows 80 polls (about 8 s), against 50 in ButtonLCon_Click. A timeout jumps
        ' to L0 and skips the second reading.
        SleepNum = 0

        Do Until ReceiveFlag = 1
            Thread.Sleep(100)
            SleepNum = SleepNum + 1
            If SleepNum > 80 Then
                If MsgBox("Connection Error: check USB cable and try again", 0, "Q3000") = vbOK Then
                    GoTo L0
                End If
            End If
        Loop

        ' The flag is cleared so that the second wait below needs its own reply.
        ReceiveFlag = 0

        If ReceiveData <> "" Then

            Call TransferReceiveData()

            GetaBlankData()

        Else
            ' An empty reply leaves the 02 blank unchanged, but the 10 reading still follows.
            MsgBox("Connection Error: check USB cable and try again", 0, "Q3000")

        End If


        str2260 = "{MD700}"
        SerialPort1.Write(str2260)
        Thread.Sleep(800)
        SerialPort1.Close()
        Thread.Sleep(100)

        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
        End If
        ' After reopening, the handler waits 2 s before sending the second command.
        Thread.Sleep(2000)

        str2260 = "{asp10}"
        SerialPort1.Write(str2260)

        SleepNum = 0

        Do Until ReceiveFlag = 1
            Thread.Sleep(100)
            SleepNum = SleepNum + 1
            If SleepNum > 80 Then
                If MsgBox("Connection Error: check USB cable and try again", 0, "Q3000") = vbOK Then
                    GoTo L0
                End If
            End If
        Loop

        ReceiveFlag = 0

        If ReceiveData <> "" Then

            Call TransferReceiveData()

            GetaBlankData10()

        Else
            MsgBox("Connection Error: check USB cable and try again", 0, "Q3000")
        End If

        ' The result boxes are cleared after the new blank.
        TextBox26010.Text = 0
        TextBox28010.Text = 0
        TextBox38010.Text = 0
        TextBoxcon10.Text = 0

        TextBox26002.Text = 0
        TextBox28002.Text = 0
        TextBox38002.Text = 0
        TextBoxCon02.Text = 0
        ' The sample type combo stays locked after a blank. ButtonLCon_Click enables it again when
        ' it finishes.
        ComboBoxSampleType.Enabled = False
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
        Thread.Sleep(2000)


L0:
999:
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
        Application.DoEvents()


        ' Both the normal path and a timeout end here. They enable ButtonMeasure and the form but
        ' leave the other buttons as they were.
        ButtonMeasure.Enabled = True
        Me.Enabled = True

        Exit Sub

' After an error, Blank, Report and Exit are enabled, but ButtonMeasure is not.
L1:
        MsgBox("Connection Error: check USB cable and try again", 0, "Q3000")
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
        Application.DoEvents()

        ButtonBlank.Enabled = True
        ButtonReport.Enabled = True
        ButtonExit.Enabled = True

        Me.Enabled = True

    End Sub

End Class
