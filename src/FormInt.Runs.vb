' Rescales stored results to new calibration factors and redisplays them in the grid, reads blanks
' and samples over SerialPort1, and grades blank intensities against a pass range. Each serial
' exchange writes a command string, then polls ReceiveFlag in 100 ms sleeps until it reaches 1,
' resets it to 0, and passes a non-empty ReceiveData to TransferReceiveData and then to a
' GetaBlankData or GetaSampleData routine. The sample handler then calls CalculateAbs, writes
' scaled readings into the text boxes and calls RecordData. Each serial handler disables the form
' during the exchange and re-enables controls on every exit path.
Imports Microsoft.VisualBasic
Imports System.Threading

Partial Public Class FormInt
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Each click brings every stored value from the factors it stands at to the current ones, so a
    ''' second click changes nothing. For example, "0.500" recorded with CalE10 = 1 becomes "0.600"
    ''' with CalE10 = 1.2, and stays "0.600".
    ''' </summary>
    Private Sub ButtonRe_calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRe_calculate.Click
        ' Index nR_Number + 1 - i runs from nR_Number down to 0 as i goes from 1 to nR_Number + 1,
        ' so every stored record is visited once; for nR_Number = 2 that is indices 2, 1, 0.
        Dim i, j As Integer

        ' With nR_Number = -1 (no records) the row count is left unchanged and both loops below
        ' run zero times.
        If nR_Number + 1 >= 1 Then
            DataGridView1.RowCount = nR_Number + 1
        End If



        For i = 1 To nR_Number + 1

            ' Each of the three E10 values is converted with CDbl, multiplied by CalE10, divided
            ' by that record's own nR_CalE10, and written back as text rounded to three decimals.
            ' The record's factor is overwritten only after all three, because each of them needs
            ' the old factor.
            nR_SampleID(nR_Number + 1 - i) = Format(CDbl(nR_SampleID(nR_Number + 1 - i)) * CalE10 / nR_CalE10(nR_Number + 1 - i), "0.000")
            nR_IDNo(nR_Number + 1 - i) = Format(CDbl(nR_IDNo(nR_Number + 1 - i)) * CalE10 / nR_CalE10(nR_Number + 1 - i), "0.000")
            nR_SampleType(nR_Number + 1 - i) = Format(CDbl(nR_SampleType(nR_Number + 1 - i)) * CalE10 / nR_CalE10(nR_Number + 1 - i), "0.000")
            nR_CalE10(nR_Number + 1 - i) = CalE10

            ' The E02 group repeats the same steps with CalE02 and nR_CalE02, independently of the
            ' E10 factor.
            nR_Abs260(nR_Number + 1 - i) = Format(CDbl(nR_Abs260(nR_Number + 1 - i)) * CalE02 / nR_CalE02(nR_Number + 1 - i), "0.000")
            nR_Abs280(nR_Number + 1 - i) = Format(CDbl(nR_Abs280(nR_Number + 1 - i)) * CalE02 / nR_CalE02(nR_Number + 1 - i), "0.000")
            nR_260280(nR_Number + 1 - i) = Format(CDbl(nR_260280(nR_Number + 1 - i)) * CalE02 / nR_CalE02(nR_Number + 1 - i), "0.000")
            nR_CalE02(nR_Number + 1 - i) = CalE02

        Next

        ' redisplay data in the grid

        For j = 1 To nR_Number + 1

            ' Grid row j - 1 shows record nR_Number + 1 - j, so the newest record is in the top
            ' row, and the first column counts down from nR_Number + 1. With nR_Number = 2, rows
            ' 0, 1 and 2 show records 2, 1 and 0, labelled 3, 2 and 1.
            DataGridView1(0, j - 1).Value = CStr(nR_Number + 2 - j)
            DataGridView1(1, j - 1).Value = nR_SampleID(nR_Number + 1 - j)
            DataGridView1(2, j - 1).Value = nR_IDNo(nR_Number + 1 - j)
            DataGridView1(3, j - 1).Value = nR_SampleType(nR_Number + 1 - j)


            ' Columns 4, 8 and 12 are not written here, so they keep whatever they held.
            DataGridView1(5, j - 1).Value = nR_Abs260(nR_Number + 1 - j)
            DataGridView1(6, j - 1).Value = nR_Abs280(nR_Number + 1 - j)
            DataGridView1(7, j - 1).Value = nR_260280(nR_Number + 1 - j)

            ' The intensity arrays are shown as stored, and recalibration does not change them.
            DataGridView1(9, j - 1).Value = Inten260_10(nR_Number + 1 - j)
            DataGridView1(10, j - 1).Value = Inten380_10(nR_Number + 1 - j)
            DataGridView1(11, j - 1).Value = Inten280_10(nR_Number + 1 - j)

            DataGridView1(13, j - 1).Value = Inten260_02(nR_Number + 1 - j)
            DataGridView1(14, j - 1).Value = Inten380_02(nR_Number + 1 - j)
            DataGridView1(15, j - 1).Value = Inten280_02(nR_Number + 1 - j)

        Next j

        Exit Sub

    End Sub


    ''' <summary>
    ''' Reads a blank in two steps: an {asp02} exchange feeding GetaBlankData, then an {asp10}
    ''' exchange feeding GetaBlankData10. Each step is preceded by a command write, an 800 ms wait,
    ''' and a close and reopen of the port. Any runtime error jumps to L1.
    ''' </summary>
    Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L1

        Dim command As String


        ' Disabling the form keeps further clicks out while this handler blocks the UI thread in
        ' Thread.Sleep, and every exit path sets it back to True.
        Me.Enabled = False

        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
        End If

        command = "{MU700}"
        SerialPort1.Write(command)
        Thread.Sleep(800)
        SerialPort1.Close()
        Thread.Sleep(100)

        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
        End If

        command = "{asp02}"
        SerialPort1.Write(command)

        ' SleepNum counts the 100 ms waits for one reply and restarts at 0 before each wait loop.
        SleepNum = 0

        ' Nothing in this sub sets ReceiveFlag to 1, so it must be set from outside. 80 ticks of
        ' 100 ms give about 8 s before the message appears.
        While Not (ReceiveFlag = 1)
            Thread.Sleep(100)

            SleepNum = SleepNum + 1
            If SleepNum > 80 Then
                ' With OkOnly the box can only return Ok, so a timeout always leaves through L0
                ' and skips the rest of the sequence.
                If MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000") = MsgBoxResult.Ok Then GoTo L0
            End If

        End While
        ' Clearing the flag makes the next wait loop block until a new reply arrives, instead of
        ' passing at once on this one.
        ReceiveFlag = 0

        ' An empty reply only shows the message, and the handler still goes on to the next
        ' command.
        If ReceiveData = "" Then
            MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")
        Else
            Call TransferReceiveData()

            Call GetaBlankData()


        End If

        command = "{MD700}"
        SerialPort1.Write(command)
        Thread.Sleep(800)
        SerialPort1.Close()
        Thread.Sleep(100)

        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
        End If
        ' This step waits 2000 ms after reopening before writing {asp10}, whereas the sample
        ' handler waits 100 ms.
        Thread.Sleep(2000)
        command = "{asp10}"
        SerialPort1.Write(command)

        SleepNum = 0

        While Not (ReceiveFlag = 1)
            Thread.Sleep(100)

            SleepNum = SleepNum + 1
            If SleepNum > 80 Then
                If MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000") = MsgBoxResult.Ok Then GoTo L0
            End If

        End While
        ReceiveFlag = 0

        If ReceiveData = "" Then
            MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")
        Else
            Call TransferReceiveData()
            Call GetaBlankData10()

        End If

        ' After a blank, both result groups are reset to 0, so no earlier sample result stays on
        ' screen.
        TextBox26010.Text = CStr(0)
        TextBox28010.Text = CStr(0)
        TextBox38010.Text = CStr(0)
        TextBoxcon10.Text = CStr(0)

        TextBox26002.Text = CStr(0)
        TextBox28002.Text = CStr(0)
        TextBox38002.Text = CStr(0)
        TextBoxCon02.Text = CStr(0)



        ComboBoxSampleType.Enabled = False

        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If

        Thread.Sleep(2000)

' Both the normal path and a timeout arrive here: the port is closed and control goes to 999,
' which re-enables ButtonMeasure and the form.
L0:
        If SerialPort1.IsOpen Then SerialPort1.Close()
        GoTo 999

L1:
        ' A runtime error anywhere above lands here. The 998 path re-enables ButtonBlank,
        ' ButtonReport and ButtonExit, but not ButtonMeasure.
        MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")
        If SerialPort1.IsOpen Then SerialPort1.Close()

        GoTo 998

999:
        Application.DoEvents()

        ButtonMeasure.Enabled = True
        Me.Enabled = True
        Exit Sub

998:
        Application.DoEvents()
        ButtonBlank.Enabled = True
        ButtonReport.Enabled = True
        ButtonExit.Enabled = True
        Me.Enabled = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Repeats a sample measurement TBRun.Text times and shows the pass number in TBNo. Because L0
    ''' and 998 sit inside the While loop, a timeout or empty reply ends only the current pass and
    ''' the loop goes on to the next one. A runtime error jumps to L1 and ends the series.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L1

        Dim command As String

        Dim i As Integer
        i = 0

        ' The Integer is compared with the text, which Visual Basic converts to a number. Text
        ' that cannot be converted raises an error handled at L1, and a value of 0 or less runs no
        ' pass.
        While i < TBRun.Text

            i = i + 1
            TBNo.Text = i
            Me.Enabled = False
            CheckBoxCali.Enabled = True


            ' A changed Sample ID becomes CurrentSamID and restarts SamNo at 1. An unchanged ID
            ' keeps counting, so three complete passes with the same ID are numbered 1, 2 and 3.
            If PreviousSamID <> TextBoxSampleID.Text Then
                If TextBoxSampleID.Text = "" Then TextBoxSampleID.Text = "My Sample" ' Checks for blank Sample ID and gives default
                CurrentSamID = TextBoxSampleID.Text
                SamNo = 1
            End If
            TextBoxSampleID.Text = CurrentSamID
            TextBoxNo.Text = SamNo
            PreviousSamID = TextBoxSampleID.Text

            ButtonMeasure.Enabled = False
            ButtonBlank.Enabled = False
            ButtonReport.Enabled = False
            ButtonExit.Enabled = False

            ComboBoxSampleType.Enabled = False

            ' con keeps its previous value when the combo text matches none of the three types.
            If ComboBoxSampleType.Text = "dsDNA" Then
                con = 50
            ElseIf ComboBoxSampleType.Text = "ssDNA" Then
                con = 33
            ElseIf ComboBoxSampleType.Text = "RNA" Then
                con = 40
            End If

            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If

            command = "{MU753}"
            SerialPort1.Write(command)
            Thread.Sleep(800)
            SerialPort1.Close()
            Thread.Sleep(100)

            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If

            command = "{asp02}"
            SerialPort1.Write(command)

            SleepNum = 0

            While Not (ReceiveFlag = 1)
                Thread.Sleep(100)

                SleepNum = SleepNum + 1
                ' This first wait gives up after 50 ticks (about 5 s), which is shorter than the
                ' 80 used elsewhere.
                If SleepNum > 50 Then
                    If MsgBox("Connection Error1:  check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000") = MsgBoxResult.Ok Then GoTo L0
                End If

            End While
            ReceiveFlag = 0


            If ReceiveData <> "" Then

                Call TransferReceiveData()

                ' TextBox26010 briefly shows the raw reply, and a complete pass overwrites it with
                ' the result later.
                TextBox26010.Text = ReceiveData

                Call GetaSampleData()

                command = "{MD753}"
                SerialPort1.Write(command)
                Thread.Sleep(800)
                SerialPort1.Close()
                Thread.Sleep(100)


                If SerialPort1.IsOpen = False Then
                    SerialPort1.Open()
                End If

                Thread.Sleep(100)

                command = "{asp10}"
                SerialPort1.Write(command)

                SleepNum = 0

                While Not (ReceiveFlag = 1)
                    Thread.Sleep(100)

                    SleepNum = SleepNum + 1
                    If SleepNum > 80 Then
                        If MsgBox("Connection Error2: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000") = MsgBoxResult.Ok Then GoTo L0
                    End If

                End While
                ReceiveFlag = 0

                ' An empty reply shows its message and ends this pass, so nothing is calculated or
                ' recorded from the readings of the pass before.
                If ReceiveData <> "" Then
                    Call TransferReceiveData()
                    TextBox26010.Text = ReceiveData

                    Call GetaSampleData10()

                Else
                    MsgBox("Connection Error2: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")
                    GoTo L0
                End If

            Else
                MsgBox("Connection Error1:  check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")
                GoTo L0
            End If

            ' CalculateAbs runs only after both replies were read, and the abs_a and abs_b values
            ' below are read after it.
            Call CalculateAbs()

            ' When the box is checked, the TemCalE factors are used. When it is unchecked, both
            ' factors reset to 1, so the results below are unscaled.
            If CheckBoxCali.Checked = True Then
                CalE02 = TemCalE02
                CalE10 = TemCalE10
                TextBoxcoef10.Text = CStr(TemCalE10)
                TextBoxCoef02.Text = CStr(TemCalE02)

            Else
                CalE10 = 1
                CalE02 = 1
                TextBoxcoef10.Text = CStr(1)
                TextBoxCoef02.Text = CStr(1)
            End If

            ' Single-wave mode scales the raw values (by 10 for the b group, 50 for the a group)
            ' and puts the 260/280 quotient in the con boxes. Dual-wave mode subtracts the 380
            ' value first and multiplies by con instead. With abs_b260 = 0.05, abs_b380 = 0.01,
            ' CalE10 = 1 and con = 50, the 260 box shows 0.400 and TextBoxcon10 shows 20.0.
            If CheckBoxDualwave.Checked = False Then
                TextBox26010.Text = Format(abs_b260 * 10 * CalE10, "0.000")
                TextBox28010.Text = Format(abs_b280 * 10 * CalE10, "0.000")
                TextBox38010.Text = Format(abs_b380 * 10 * CalE10, "0.000")
                TextBoxcon10.Text = Format(abs_b260 / abs_b280, "0.00")

                TextBox26002.Text = Format(abs_a260 * 50 * CalE02, "0.000")
                TextBox28002.Text = Format(abs_a280 * 50 * CalE02, "0.000")
                TextBox38002.Text = Format(abs_a380 * 50 * CalE02, "0.000")
                TextBoxCon02.Text = Format(abs_a260 / abs_a280, "0.00")

            Else

                TextBox26010.Text = Format((abs_b260 - abs_b380) * 10 * CalE10, "0.000")
                TextBox28010.Text = Format((abs_b280 - abs_b380) * 10 * CalE10, "0.000")
                TextBox38010.Text = Format(abs_b380 * 10 * CalE10, "0.000")
                TextBoxcon10.Text = Format((((abs_b260 - abs_b380)) * 10 * CalE10) * con, "0.0")

                TextBox26002.Text = Format((abs_a260 - abs_a380) * 50 * CalE02, "0.000")
                TextBox28002.Text = Format((abs_a280 - abs_a380) * 50 * CalE02, "0.000")
                TextBox38002.Text = Format(abs_a380 * 50 * CalE02, "0.000")
                TextBoxCon02.Text = Format((((abs_a260 - abs_a380)) * 50 * CalE02) * con, "0.0")
            End If

            ' RecordData runs once per complete pass, after the boxes hold this pass's results.
            Call RecordData()

            ' SamNo advances only here, so a pass that leaves through L0 hands its number to the
            ' next pass.
            SamNo = SamNo + 1

            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If

            Thread.Sleep(100)

' Every pass ends here, whether complete or cut short: the port is closed and all buttons and the
' form are re-enabled before the loop test runs again.
L0:
998:
            If SerialPort1.IsOpen Then SerialPort1.Close()
            Application.DoEvents()
            Me.Enabled = True
            ButtonMeasure.Enabled = True
            ButtonBlank.Enabled = True
            ButtonReport.Enabled = True
            ButtonExit.Enabled = True

        End While
        Exit Sub
L1:
        ' A runtime error ends the whole series, and the remaining passes are not run.
        MsgBox("Connection Error4: check USB cable and try again.", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")
        If SerialPort1.IsOpen Then SerialPort1.Close()
        GoTo 997

997:
        Application.DoEvents()
        Me.Enabled = True
        ButtonMeasure.Enabled = True
        ButtonBlank.Enabled = True
        ButtonReport.Enabled = True
        ButtonExit.Enabled = True

    End Sub


    ''' <summary>
    ''' Reads a blank like Button3 but without the surrounding command writes and port reopenings,
    ''' then grades the four blank intensities and clears the result boxes.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo L1
        Dim command As String

        Me.Enabled = False

        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
        End If

        command = "{asp02}"

        SerialPort1.Write(command)

        SleepNum = 0

        While Not (ReceiveFlag = 1)
            Thread.Sleep(100)

            SleepNum = SleepNum + 1
            If SleepNum > 80 Then
                If MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000") = MsgBoxResult.Ok Then GoTo L0
            End If

        End While
        ReceiveFlag = 0

        If ReceiveData = "" Then
            MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")

        Else
            Call TransferReceiveData()

            Call GetaBlankData()
        End If

        Thread.Sleep(2000)

        command = "{asp10}"
        SerialPort1.Write(command)

        SleepNum = 0

        While Not (ReceiveFlag = 1)
            Thread.Sleep(100)

            SleepNum = SleepNum + 1
            If SleepNum > 80 Then
                If MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000") = MsgBoxResult.Ok Then GoTo L0
            End If

        End While
        ReceiveFlag = 0

        If ReceiveData = "" Then
            MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")
        Else
            Call TransferReceiveData()

            Call GetaBlankData10()

        End If

        Int26010L.Text = blank_a260
        Int28010L.Text = blank_a280

        Int26002L.Text = blank_b260
        Int28002L.Text = blank_b280

        ' A blank passes when it lies between 1800 and 2800 inclusive: 2800 passes, while 2801 and
        ' 1799 fail.
        If blank_a260 > 2800 Or blank_a260 < 1800 Then
            L260Int10.ForeColor = Color.Red 'Red
            L260Int10.Text = "Fail"
        Else
            L260Int10.ForeColor = Color.Green
            L260Int10.Text = "Pass"
        End If

        If blank_a280 > 2800 Or blank_a280 < 1800 Then
            L280Int10.ForeColor = Color.Red 'Red
            L280Int10.Text = "Fail"

        Else
            L280Int10.ForeColor = Color.Green
            L280Int10.Text = "Pass"
        End If

        ' The same range grades the blank_b values into the 02 labels.
        If blank_b260 > 2800 Or blank_b260 < 1800 Then
            L260Int02.ForeColor = Color.Red 'Red
            L260Int02.Text = "Fail"
        Else
            L260Int02.ForeColor = Color.Green
            L260Int02.Text = "Pass"

        End If

        If blank_b280 > 2800 Or blank_b280 < 1800 Then
            L280Int02.ForeColor = Color.Red 'Red
            L280Int02.Text = "Fail"
        Else
            L280Int02.ForeColor = Color.Green
            L280Int02.Text = "Pass"

        End If


        TextBox26010.Text = CStr(0)
        TextBox28010.Text = CStr(0)
        TextBox38010.Text = CStr(0)
        TextBoxcon10.Text = CStr(0)

        TextBox26002.Text = CStr(0)
        TextBox28002.Text = CStr(0)
        TextBox38002.Text = CStr(0)
        TextBoxCon02.Text = CStr(0)

        ComboBoxSampleType.Enabled = False

        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
        Thread.Sleep(2000)

' The normal path and timeouts converge here and end at 999, which re-enables ButtonMeasure.
L0:
        If SerialPort1.IsOpen Then SerialPort1.Close()
        GoTo 999

L1:
        ' After an error the code falls straight through into 998, which re-enables the other
        ' buttons but not ButtonMeasure.
        MsgBox("Connection Error: check USB cable and try again", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Q3000")
        If SerialPort1.IsOpen Then SerialPort1.Close()

998:
        Application.DoEvents()

        ButtonBlank.Enabled = True
        ButtonReport.Enabled = True
        ButtonExit.Enabled = True
        Me.Enabled = True
        Exit Sub

999:
        Application.DoEvents()

        ButtonMeasure.Enabled = True
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' The handler body is empty, so a change to TeBCyl's text triggers no action here.
    ''' </summary>
    Private Sub TeBCyl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TeBCyl.TextChanged

    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub

End Class
