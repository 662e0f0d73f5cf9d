' Runs the blank and measurement procedures of this form over the serial port. Each procedure
' writes a command string to SerialPort1. It then polls the shared ReceiveFlag until a reply
' arrives or a timeout passes, and hands ReceiveData to TransferReceiveData and then to a per-step
' handler (GetaSampleData and GetaSampleData10, or GetaBlankData and GetaBlankData10). A
' measurement then calls CalculateAbs, scales the abs_ values into the result boxes and stores
' them with RecordData; a blank checks its intensities against a fixed band. Both procedures
' disable the form while the port is in use and re-enable it on each exit path.
Imports System
Imports System.IO.Ports
Imports System.Threading


Partial Public Class Formtest
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Repeats the measurement as many times as the number in TBRun. For example, TBRun "3" runs
    ''' passes i = 1, 2 and 3 and shows each in TBNo. A timeout or an empty reply jumps to L0, which
    ''' lies inside the loop, so only that pass's results are skipped. A runtime error jumps to L1
    ''' instead, which leaves the method.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click, ButtonMeasure.Click
        'Q3000 measurement
        On Error GoTo L1
        Dim c As String
        Dim i As Integer
        i = 0
        ' TBRun.Text is converted to a number for the comparison; text that cannot be converted
        ' raises an error that lands in L1.
        While (i < TBRun.Text)
            i = i + 1
            TBNo.Text = i

            Me.Enabled = False
            CheckBoxCali.Enabled = True
            ' A new sample ID restarts numbering at 1, and an empty box becomes My Sample. With an
            ' unchanged ID the number continues: a second pass on ID A shows 2, because SamNo is
            ' incremented after RecordData.
            If (PreviousSamID <> TextBoxSampleID.Text) Then
                If (TextBoxSampleID.Text = "") Then TextBoxSampleID.Text = "My Sample"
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

            ' con is the factor applied in the dual-wavelength concentration boxes. Any other
            ' sample type leaves con as it was on the previous pass.
            If (ComboBoxSampleType.Text = "dsDNA") Then
                con = 50
            ElseIf (ComboBoxSampleType.Text = "ssDNA") Then
                con = 33
            ElseIf (ComboBoxSampleType.Text = "RNA") Then
                con = 40
            End If


            'a25010
            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If

            ' The first command is written, then the port is closed and reopened after short
            ' pauses before the second command goes out.
            c = "{MU753}"
            SerialPort1.Write(c)
            Thread.Sleep(800)
            SerialPort1.Close()
            Thread.Sleep(100)
            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If
            c = "{asp02}"
            SerialPort1.Write(c)
            SleepNum = 0
            ' Polls every 100 ms, and after more than 50 polls (about 5 s) a message appears.
            ' Since vbOKOnly can only return OK, the jump to L0 is taken as soon as the box
            ' closes.
            While ReceiveFlag <> 1
                Thread.Sleep(100)
                SleepNum = SleepNum + 1
                If SleepNum > 50 Then
                    If MsgBox("Connection Error1:  check USB cable and try again", vbOKOnly, "Q3000") = vbOK Then
                        GoTo L0
                    End If

                End If
            End While
            ' Clearing the flag makes the next wait block until a fresh reply arrives, instead of
            ' ending at once on this one.
            ReceiveFlag = 0
            If ReceiveData <> "" Then
                TransferReceiveData()
                TextBox26010.Text = ReceiveData
                GetaSampleData()

                'a28010
                c = "{MD753}"
                SerialPort1.Write(c)
                Thread.Sleep(800)
                SerialPort1.Close()
                Thread.Sleep(100)
                If SerialPort1.IsOpen = False Then
                    SerialPort1.Open()
                End If
                Thread.Sleep(100)
                c = "{asp10}"
                SerialPort1.Write(c)
                SleepNum = 0
                ' Same wait as before, but it allows more than 80 polls, about 8 s.
                While ReceiveFlag <> 1
                    Thread.Sleep(100)
                    SleepNum = SleepNum + 1
                    If SleepNum > 80 Then
                        If MsgBox("Connection Error2: check USB cable and try again", vbOKOnly, "Q3000") = vbOK Then
                            GoTo L0
                        End If

                    End If
                End While
                ReceiveFlag = 0

                If ReceiveData <> "" Then
                    TransferReceiveData()
                    TextBox26010.Text = ReceiveData
                    GetaSampleData10()
                Else
                    MsgBox("Connection Error2: check USB cable and try again", vbOKOnly, "Q3000")
                    GoTo L0
                End If

            Else
                ' An empty reply ends this run, so the readings of the run before are not
                ' recorded again.
                MsgBox("Connection Error1:  check USB cable and try again", vbOKOnly, "Q3000")
                GoTo L0
            End If
            ' CalculateAbs runs only after both replies were handled, and before the abs_ fields
            ' are read below.
            CalculateAbs()

            '    'check coef.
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

            '    ' SingleWavelength ckeck
            If CheckBoxDualwave.Checked = False Then
                TextBox26010.Text = Format((abs_b260 * 10 * CalE10), "0.000")
                TextBox28010.Text = Format((abs_b280 * 10 * CalE10), "0.000")
                TextBox38010.Text = Format((abs_b380 * 10 * CalE10), "0.000")
                TextBoxcon10.Text = Format((abs_b260 / abs_b280), "0.00")

                TextBox26002.Text = Format((abs_a260 * 50 * CalE02), "0.000")
                TextBox28002.Text = Format((abs_a280 * 50 * CalE02), "0.000")
                TextBox38002.Text = Format((abs_a380 * 50 * CalE02), "0.000")
                TextBoxCon02.Text = Format((abs_a260 / abs_a280), "0.00")

            Else
                ' Dual-wavelength mode first subtracts the 380 reading. For example, abs_b260
                ' 0.50, abs_b380 0.02 and CalE10 1 give 0.48 × 10 = 4.800, and with con 50 the
                ' concentration box shows 240.0.
                TextBox26010.Text = Format((abs_b260 - abs_b380) * 10 * CalE10, "0.000")
                TextBox28010.Text = Format((abs_b280 - abs_b380) * 10 * CalE10, "0.000")
                TextBox38010.Text = Format((abs_b380) * 10 * CalE10, "0.000")
                TextBoxcon10.Text = Format((abs_b260 - abs_b380) * 10 * CalE10 * con, "0.0")

                TextBox26002.Text = Format((abs_a260 - abs_a380) * 50 * CalE02, "0.000")
                TextBox28002.Text = Format((abs_a280 - abs_a380) * 50 * CalE02, "0.000")
                TextBox38002.Text = Format((abs_a380) * 50 * CalE02, "0.000")
                TextBoxCon02.Text = Format((abs_a260 - abs_a380) * 50 * CalE02 * con, "0.0")
            End If
            '    ' end

            RecordData()
            ' SamNo advances only when a pass reaches RecordData; skipped passes keep their
            ' number.
            SamNo = SamNo + 1

            If SerialPort1.IsOpen = True Then
                SerialPort1.Close()
            End If
            Thread.Sleep(100)

' Normal passes and timeouts both pass through here, so the port is closed and the buttons are
' re-enabled before the next pass starts.
L0:
998:
            If SerialPort1.IsOpen Then SerialPort1.Close()
            System.Windows.Forms.Application.DoEvents()
            Me.Enabled = True
            ButtonMeasure.Enabled = True
            ButtonBlank.Enabled = True
            ButtonReport.Enabled = True
            ButtonExit.Enabled = True
        End While
        Exit Sub
' Shows one message, restores the same controls as L0 and then reaches End Sub, so any remaining
' passes are not run.
L1:
        MsgBox("Connection Error4: check USB cable and try again.", vbOKOnly, "Q3000")
        If SerialPort1.IsOpen Then SerialPort1.Close()


        System.Windows.Forms.Application.DoEvents()
        Me.Enabled = True
        ButtonMeasure.Enabled = True
        ButtonBlank.Enabled = True
        ButtonReport.Enabled = True
        ButtonExit.Enabled = True
    End Sub

    'blank
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Reads a blank in two steps, {asp02} then {asp10}, each with a wait of more than 80 polls
        ' (about 8 s). An empty reply only shows a message and the method carries on, so the
        ' labels below then show the blank_ values as they were before.
        On Error GoTo L1
        Dim c As String
        Me.Enabled = False


        If SerialPort1.IsOpen = False Then

            SerialPort1.Open()

        End If

        c = "{asp02}"
        SerialPort1.Write(c)
        SleepNum = 0
        While ReceiveFlag <> 1
            Thread.Sleep(100)
            SleepNum = SleepNum + 1
            If SleepNum > 80 Then

                If MsgBox("Connection Error: check USB cable and try again", vbOKOnly, "Q3000") = vbOK Then
                    GoTo L0

                End If
            End If
        End While
        ReceiveFlag = 0

        If ReceiveData <> "" Then
            TransferReceiveData()
            GetaBlankData()

        Else
            MsgBox("Connection Error: check USB cable and try again", vbOKOnly, "Q3000")

        End If
        Thread.Sleep(2000)
        'blank10

        c = "{asp10}"
        SerialPort1.Write(c)
        SleepNum = 0
        While ReceiveFlag <> 1
            Thread.Sleep(100)
            SleepNum = SleepNum + 1
            If SleepNum > 80 Then

                If MsgBox("Connection Error: check USB cable and try again", vbOKOnly, "Q3000") = vbOK Then
                    GoTo L0

                End If
            End If
        End While
        ReceiveFlag = 0

        If ReceiveData <> "" Then
            TransferReceiveData()
            GetaBlankData10()

        Else
            MsgBox("Connection Error: check USB cable and try again", vbOKOnly, "Q3000")

        End If


        ' The a values fill the 10 labels and the b values fill the 02 labels.
        Int26010L.Text = blank_a260
        Int28010L.Text = blank_a280

        Int26002L.Text = blank_b260
        Int28002L.Text = blank_b280


        ' A blank intensity passes only from 1800 to 2800 inclusive. For example, 1800 and 2800
        ' pass, while 1799 and 2801 fail in red.
        If blank_a260 > 2800 Or blank_a260 < 1800 Then
            L260Int10.ForeColor = Color.Red
            L260Int10.Text = "Fail"
        Else
            L260Int10.ForeColor = Color.Green
            L260Int10.Text = "Pass"
        End If

        If blank_a280 > 2800 Or blank_a280 < 1800 Then
            L280Int10.ForeColor = Color.Red
            L280Int10.Text = "Fail"
        Else
            L280Int10.ForeColor = Color.Green
            L280Int10.Text = "Pass"
        End If

        If blank_b260 > 2800 Or blank_b260 < 1800 Then ' Blank 0.2 mm
            L260Int02.ForeColor = Color.Red
            L260Int02.Text = "Fail"
        Else
            L260Int02.ForeColor = Color.Green
            L260Int02.Text = "Pass"
        End If

        If blank_b280 > 2800 Or blank_b280 < 1800 Then ' Blank 0.2 mm
            L280Int02.ForeColor = Color.Red
            L280Int02.Text = "Fail"
        Else
            L280Int02.ForeColor = Color.Green
            L280Int02.Text = "Pass"
        End If

        ' The result boxes stay at zero until the next measurement fills them.
        TextBox26010.Text = 0
        TextBox28010.Text = 0
        TextBox38010.Text = 0
        TextBoxcon10.Text = 0

        TextBox26002.Text = 0
        TextBox28002.Text = 0
        TextBox38002.Text = 0
        TextBoxCon02.Text = 0

        ComboBoxSampleType.Enabled = False

        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
        Thread.Sleep(2000)
' The normal end and the timeouts arrive here and re-enable ButtonMeasure and the form.
' ButtonBlank, ButtonReport and ButtonExit keep whatever state they had.
L0:
999:
        If SerialPort1.IsOpen Then SerialPort1.Close()
        System.Windows.Forms.Application.DoEvents()
        ButtonMeasure.Enabled = True
        Me.Enabled = True
        Exit Sub
' On a runtime error the Blank, Report and Exit buttons are re-enabled along with the form;
' ButtonMeasure is not set here.
L1:
        MsgBox("Connection Error: check USB cable and try again", vbOKOnly, "Q3000")
        If SerialPort1.IsOpen Then SerialPort1.Close()
        System.Windows.Forms.Application.DoEvents()
        ButtonBlank.Enabled = True
        ButtonReport.Enabled = True
        ButtonExit.Enabled = True
        Me.Enabled = True



    End Sub


    Private Sub Panel7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Handles Panel10.Paint but draws nothing, so the panel shows only its default painting.
    ''' </summary>
    Private Sub Panel10_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel10.Paint

    End Sub
End Class
