' Runs a serial-port measurement form: on load it probes COM1 to COM8 for a device whose reply
' matches SerNo, and the Blank button sends two read commands, waits for each reply and parses
' three four-character readings from each. SerialPort1_DataReceived passes replies to the waiting
' code through the shared ReceiveData string and ReceiveFlag, which the polling loops clear after
' use. Blank and sample readings feed GetAbs through CalculateAbs. RecordData copies results into
' shared arrays indexed by nR_Number, refreshes the grid, and exports to an Excel workbook once
' nR_Number passes 999. Closing the form closes the port and shows Form3.
Partial Public Class FormInt
    Inherits System.Windows.Forms.Form

    Private Sub FormInt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The port is closed first so DataReceived stops firing before control moves to Form3.
        SerialPort1.Close()
        Form3.ShowMe()
    End Sub
    Private Sub FormInt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MaxCh = 0
        TextBoxDate.Text = DateandTime
        IntNumber = 0
        SamNo = 1
        CurrentSamID = "My Sample"
        PreviousSamID = CurrentSamID
        TextBoxSampleID.Text = CurrentSamID
        TextBoxDate.Text = DateandTime
        USBfound = False
        ' A failed scan leaves USBfound False, and Close then runs FormInt_FormClosed, which
        ' closes the port and shows Form3.
        ScanUSB(1, 8)
        If USBfound = False Then
            Close()
        End If
        ButtonMeasure.Enabled = True
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs a fresh scan and shows the returned port number, or 0 if no port matched.
        TextBox1.Text = ScanUSB(1, 8)
    End Sub
    ''' <summary>
    ''' Runs on a thread other than the UI thread, so it only writes the shared fields and touches
    ''' no controls.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' Here we are reading the incoming data from the COM port
        On Error GoTo CLSERR
        ' The 200 ms pause lets the rest of a reply arrive before ReadExisting, so one event
        ' usually yields the whole message.
        System.Threading.Thread.Sleep(200)
        Dim received As String = SerialPort1.ReadExisting
        If received <> "" Then
            ' The wait loops poll this flag. Only a non-empty read sets it, and only such a read
            ' replaces ReceiveData.
            ReceiveData = received
            ReceiveFlag = 1
        End If
' Any read error jumps here and is dropped, leaving ReceiveData and ReceiveFlag unchanged.
CLSERR:
    End Sub
    Private Sub GetaBlankData()
        On Error GoTo 100
        ' Each value is four characters: 260 at positions 1–4, 380 at 5–8 and 280 at 9–12. For
        ' example, "100020003000" gives a260 = 1000, a380 = 2000 and a280 = 3000.
        TextBoxa260.Text = Mid(ReceiveData, 1, 4)
        TextBoxa280.Text = Mid(ReceiveData, 9, 4)
        TextBoxa380.Text = Mid(ReceiveData, 5, 4)
        ' Int converts the text to a number and floors it. Non-numeric text raises an error and
        ' jumps to the message at label 100.
        blank_a260 = Int(Mid(ReceiveData, 1, 4))
        blank_a280 = Int(Mid(ReceiveData, 9, 4))
        blank_a380 = Int(Mid(ReceiveData, 5, 4))
        Exit Sub
100:    MsgBox("Q3000  Error 5:   Data type error.", 0 + 0, "Q3000")
    End Sub
    Private Sub GetaBlankData10()
        On Error GoTo 100
        ' Parses the reply to the {asp10} command into the b fields, using the same 1–4, 5–8, 9–12
        ' layout as GetaBlankData.
        TextBoxb260.Text = Mid(ReceiveData, 1, 4)
        TextBoxb280.Text = Mid(ReceiveData, 9, 4)
        TextBoxb380.Text = Mid(ReceiveData, 5, 4)
        blank_b260 = Int(Mid(ReceiveData, 1, 4))
        blank_b280 = Int(Mid(ReceiveData, 9, 4))
        blank_b380 = Int(Mid(ReceiveData, 5, 4))
        Exit Sub
100:    MsgBox("Q3000  Error 5:   Data type error.", 0 + 0, "Q3000")
    End Sub
    Private Sub GetaSampleData()
        On Error GoTo 100
        ' Sample readings use the same character layout as the blanks, so GetAbs can pair each
        ' sample_ value with the blank_ value of the same wavelength.
        TextBoxSamplea260.Text = Mid(ReceiveData, 1, 4)
        TextBoxSamplea280.Text = Mid(ReceiveData, 9, 4)
        TextBoxSamplea380.Text = Mid(ReceiveData, 5, 4)
        sample_a260 = Int(Mid(ReceiveData, 1, 4))
        sample_a280 = Int(Mid(ReceiveData, 9, 4))
        sample_a380 = Int(Mid(ReceiveData, 5, 4))
        Exit Sub
100:    MsgBox("Q3000  Error 6:   Data error.", 0 + 0, "Q3000")
    End Sub
    Private Sub GetaSampleData10()
        On Error GoTo 100
        TextBoxSampleb260.Text = Mid(ReceiveData, 1, 4)
        TextBoxSampleb280.Text = Mid(ReceiveData, 9, 4)
        TextBoxSampleb380.Text = Mid(ReceiveData, 5, 4)
        sample_b260 = Int(Mid(ReceiveData, 1, 4))
        sample_b280 = Int(Mid(ReceiveData, 9, 4))
        sample_b380 = Int(Mid(ReceiveData, 5, 4))
        Exit Sub
100:    MsgBox("Q3000  Error 6:   Data type error.", 0 + 0, "Q3000")
    End Sub
    Private Sub CalculateAbs()
        ' The a set pairs the {asp02} readings with each other, and the b set pairs the {asp10}
        ' readings. For example, blank 1000 and sample 100 give 1.000.
        abs_a260 = GetAbs(blank_a260, sample_a260)
        abs_a280 = GetAbs(blank_a280, sample_a280)
        abs_a380 = GetAbs(blank_a380, sample_a380)
        TextBoxAbsa260.Text = Format(abs_a260, "0.000")
        TextBoxAbsa280.Text = Format(abs_a280, "0.000")
        TextBoxAbsa380.Text = Format(abs_a380, "0.000")
        abs_b260 = GetAbs(blank_b260, sample_b260)
        abs_b280 = GetAbs(blank_b280, sample_b280)
        abs_b380 = GetAbs(blank_b380, sample_b380)
        TextBoxAbsb260.Text = Format(abs_b260, "0.000")
        TextBoxAbsb280.Text = Format(abs_b280, "0.000")
        TextBoxAbsb380.Text = Format(abs_b380, "0.000")
    End Sub
    Private Sub RecordData()
        ' Stores the record at the current index before incrementing, so UpdateGridView sees
        ' nR_Number as the index of the newest entry.
        nR_Date(nR_Number) = DateandTime
        nR_SampleID(nR_Number) = TextBox26010.Text
        nR_IDNo(nR_Number) = TextBox28010.Text
        nR_SampleType(nR_Number) = TextBox38010.Text
        nR_Abs260(nR_Number) = TextBox26002.Text
        nR_Abs280(nR_Number) = TextBox28002.Text
        nR_260280(nR_Number) = TextBox38002.Text
        nR_Con(nR_Number) = TextBoxcon10.Text
        nR_CalE10(nR_Number) = CalE10
        nR_CalE02(nR_Number) = CalE02
        Inten260_02(nR_Number) = sample_a260
        Inten380_02(nR_Number) = sample_a380
        Inten280_02(nR_Number) = sample_a280
        Inten260_10(nR_Number) = sample_b260
        Inten380_10(nR_Number) = sample_b380
        Inten280_10(nR_Number) = sample_b280
        UpdateGridView()
        nR_Number = nR_Number + 1
        ' Once the entry at index 999 is stored, nR_Number reaches 1000 and the export runs. The
        ' message box has only an OK button, so the test always passes.
        If nR_Number > 999 Then
            If MsgBox("The data records reach the max numbers, Q3000 will auto-output the data to Excel now.", 0, "Q3000") = MsgBoxResult.Ok Then
                ReporttoExcel()
            End If

        End If

    End Sub
    Private Sub ReporttoExcel()
        Dim iin As Integer
        On Error GoTo Report_Err
        ' Any failure creating or filling the workbook jumps to Report_Err.
        Dim App As New Microsoft.Office.Interop.Excel.Application
        App.workbooks.add()
        With App
            ' ActiveCell(row, column) indexes from the active cell of the new workbook. Column 3
            ' is left empty as a gap between the two column pairs.
            .ActiveCell(1, 1).value = "260 1mm "
            .ActiveCell(1, 2).value = "280 1mm "
            .ActiveCell(1, 4).value = "260 0.2mm "
            .ActiveCell(1, 5).value = "280 0.2mm "
        End With
        ' Data rows start at sheet row 2, but the Rep arrays are read from index 1.
        For iin = 0 To nR_Number - 1
            With App
                .ActiveCell(iin + 2, 1).value = Rep26010(iin + 1)
                .ActiveCell(iin + 2, 2).value = Rep28010(iin + 1)
                .ActiveCell(iin + 2, 4).value = Rep26002(iin + 1)
                .ActiveCell(iin + 2, 5).value = Rep28002(iin + 1)
            End With
        Next
        With App
            ' After the loop, iin equals nR_Number. With three entries, the data fills rows 2–4
            ' and the date goes on row 8.
            .ActiveCell(iin + 5, 1).value = "Date: "
            .ActiveCell(iin + 5, 3).value = "" & DateandTime & ""
        End With
        App.Visible = True
        Exit Sub
Report_Err:
        MsgBox("Please install Microsoft Excle for using this function.", 0, "Q3000")
    End Sub
    Private Function GetAbs(ByVal IB As Single, ByVal Isample As Single) As Single
        ' Absorbance is -log10(sample / blank). With Single arithmetic, a zero sample gives
        ' +Infinity, a zero blank gives -Infinity, and both zero give NaN.
        GetAbs = -Math.Log10(Isample / IB)
    End Function
    Private Function ScanUSB(ByVal StartNum As Integer, ByVal EndNum As Integer) As Integer
        On Error GoTo CLSSERR
' Retry jumps back here, which resets the result to 0 and rescans every port from StartNum.
Func_101:
        Dim portNumber As Integer
        ScanUSB = 0
        Dim command As String
        Dim answer As DialogResult
        For portNumber = StartNum To EndNum
            ReceiveData = ""
            SerialPort1.PortName = "COM" & portNumber
            SerialPort1.Close()
            ' The pauses after Close and after each "{ready}" give DataReceived time to fill
            ' ReceiveData before the comparison.
            System.Threading.Thread.Sleep(100)
            SerialPort1.Open()
            command = "{ready}"
            SerialPort1.Write(command)
            System.Threading.Thread.Sleep(500)
            SerialPort1.Write(command)
            System.Threading.Thread.Sleep(500)
            ' Only an exact string match with SerNo counts as the device.
            If ReceiveData = SerNo Then
                USBfound = True
                ScanUSB = portNumber
                TextBox1.Text = portNumber
                ReceiveFlag = 0
                ReceiveData = ""
                SerialPort1.Close()
                GoTo Func_end
            End If
            SerialPort1.Close()
        Next
Func_end:
        ButtonBlank.Enabled = True
        ' A result of 0 means no port matched. Cancel shows "NULL" and disables blank measurement.
        If ScanUSB = 0 Then

            answer = MessageBox.Show("Do not find the device!", "Q3000", MessageBoxButtons.RetryCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer = DialogResult.Retry Then
                GoTo Func_101
            Else
                TextBox1.Text = "NULL"
                ButtonBlank.Enabled = False
            End If
        End If
        Exit Function
CLSSERR:
        ' Errors such as opening a missing port resume at the next statement, so the loop goes on
        ' to the next port number.
        Resume Next
    End Function
    Private Sub UpdateGridView()
        ' Row count is nR_Number + 1, because RecordData calls this before incrementing nR_Number.
        If (nR_Number + 1) >= 1 Then
            DataGridView1.RowCount = (nR_Number + 1)
        End If
        For iin = 1 To nR_Number + 1
            ' Rows are listed newest first. With nR_Number = 2, row 0 is labelled "3" and shows
            ' index 2, and row 2 is labelled "1" and shows index 0. Column 3 is not written.
            DataGridView1(0, iin - 1).Value = CStr(nR_Number + 2 - iin)
            DataGridView1(1, iin - 1).Value = Inten260_10(nR_Number + 1 - iin)
            DataGridView1(2, iin - 1).Value = Inten280_10(nR_Number + 1 - iin)
            DataGridView1(4, iin - 1).Value = Inten260_02(nR_Number + 1 - iin)
            DataGridView1(5, iin - 1).Value = Inten280_02(nR_Number + 1 - iin)
        Next
    End Sub
    Private Sub InitDataGrid()
        DataGridView1.RowCount = 1
        DataGridView1(0, 0).Value = ""
        DataGridView1(1, 0).Value = ""
        DataGridView1(2, 0).Value = ""
        DataGridView1(3, 0).Value = ""
        DataGridView1(4, 0).Value = ""
        DataGridView1(5, 0).Value = ""
    End Sub
    Private Sub TransferReceiveData()
        ' Replaces each "-" among the first 14 characters with "0", so "-123" parses as 123 in the
        ' Get…Data methods. Positions past the string's end are skipped, because Mid returns "".
        For iin = 1 To 14
            If Mid(ReceiveData, iin, 1) = "-" Then Mid(ReceiveData, iin, 1) = "0"
        Next

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RecordData()

    End Sub

    Private Sub ButtonBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBlank.Click
        On Error GoTo BC1000
        ' Disabling the form blocks further clicks while the wait loops hold the UI thread.
        Me.Enabled = False
        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
        End If
        Dim SerialNumber As String
        SerialNumber = "{asp02}"
        SerialPort1.Write(SerialNumber)

        SleepNum = 0
        ' Polls every 100 ms. After 81 polls (about 8 s) the OK-only message box always leads to
        ' BC_end.
        Do Until ReceiveFlag = 1
            System.Threading.Thread.Sleep(100)
            SleepNum = SleepNum + 1
            If SleepNum > 80 Then
                If MsgBox("Connection Error: check USB cable and try again", 0, "Q3000") = MsgBoxResult.Ok Then GoTo BC_end
            End If
        Loop
        ' Clearing the flag before the second command means the next loop waits for a new reply.
        ReceiveFlag = 0

        If ReceiveData <> "" Then
            TransferReceiveData()
            GetaBlankData()
        Else
            MsgBox("Connection Error: check USB cable and try again", 0, "Q3000")
        End If
        ' The 2 s pause sits between the {asp02} reply and the {asp10} command.
        System.Threading.Thread.Sleep(2000)
        SerialNumber = "{asp10}"
        SerialPort1.Write(SerialNumber)

        SleepNum = 0
        Do Until ReceiveFlag = 1
            System.Threading.Thread.Sleep(100)
            SleepNum = SleepNum + 1
            If SleepNum > 80 Then
                If MsgBox("Connection Error: check USB cable and try again", 0, "Q3000") = MsgBoxResult.Ok Then GoTo BC_end
            End If
        Loop
        ReceiveFlag = 0
        If ReceiveData <> "" Then
            TransferReceiveData()
            GetaBlankData10()
        Else
            MsgBox("Connection Error: check USB cable and try again", 0, "Q3000")
        End If


BC_end:
        ' Resets the result boxes to 0 after a new blank, whether the readings succeeded or timed
        ' out.
        TextBox26010.Text = 0
        TextBox28010.Text = 0
        TextBox38010.Text = 0
        TextBoxcon10.Text = 0
        TextBox26002.Text = 0
        TextBox28002.Text = 0
        TextBox38002.Text = 0
        TextBoxCon02.Text = 0
        ComboBoxSampleType.Enabled = False
        ' Closing the port here stops DataReceived until the next command opens it again.
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
999:
        System.Threading.Thread.Sleep(2000)
        Application.DoEvents()
        ButtonMeasure.Enabled = True
        Me.Enabled = True
        Exit Sub
' Error path: restores the buttons and the form so the user can retry.
BC1000: MsgBox("Connection Error: check USB cable and try again", 0, "Q3000")
        Application.DoEvents()
        ButtonBlank.Enabled = True
        ButtonReport.Enabled = True
        ButtonExit.Enabled = True
        Me.Enabled = True
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Dim Result As DialogResult
        Result = MessageBox.Show("Continue to exit?", "Q3000", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' Only Yes closes the form, which also runs FormInt_FormClosed. Any other answer leaves
        ' the form open.
        Select Case Result
            Case Windows.Forms.DialogResult.Yes
                CheckBoxCali.Enabled = False
                Me.Close()
            Case Else
        End Select
    End Sub

End Class
