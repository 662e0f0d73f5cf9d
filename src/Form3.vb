''' <summary>
''' Acts as the start-up menu form. On load it probes serial ports for the instrument, then reads
''' the binary Correction.dat table into g_systemInfo and finds the record whose serial number
''' matches the reply. It writes the matched ratios to CurrentRatio.txt and reads the version line,
''' and if the table is missing or has no match it opens formCorrectionInput. The form shares
''' ReceiveData with the serial DataReceived handler, and ScanUSB must run before the lookup because
''' it sets deviceConnected and USBfound. The buttons move to other forms, showing Form2 while the
''' switch happens and hiding this form once the instrument was found.
''' </summary>
Public Class Form3
#Region "Global Variables"
    Dim ModeSelection As String
#End Region
#Region "Button Action"
#Region "Quit"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        HideMe()
        Formtest.Show()
        ' Pumps messages so Formtest can paint before this form is hidden and Form2 is closed.
        Application.DoEvents()
        If USBfound = True Then
            Me.Hide()
        End If
        Form2.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' End stops the application at once, so the port is closed first.
        If SerialPort1.IsOpen Then SerialPort1.Close()
        End
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim msg As DialogResult
        ' The default button is No, so pressing Enter does not continue.
        msg = MessageBox.Show("This function is for technical service only", "Q3000", MessageBoxButtons.YesNo, _
                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        Select Case msg
            ' The DialogResult is compared with MsgBoxResult.Yes, and both enumerations use the
            ' same value for Yes.
            Case MsgBoxResult.Yes
                Application.DoEvents()
                Form2.Show()
                FormPW.Show()
                Form2.Close()
        End Select
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Follows the same sequence as Button1, but opens Form4.
        HideMe()
        Form4.Show()
        If USBfound = True Then
            Me.Hide()
        End If
        Form2.Close()
    End Sub

#End Region
#End Region

#Region "Public Sub Control Show Format"
    ''' <summary>
    ''' Only shows Form2 and lets it paint; callers hide this form themselves.
    ''' </summary>
    Public Sub HideMe()
        Form2.Show()
        Application.DoEvents()
    End Sub
    Public Sub ShowMe()
        ' Reverses HideMe by closing Form2 first, then re-enabling the two navigation buttons
        ' before the form reappears.
        Form2.Close()
        Button1.Enabled = True
        Button3.Enabled = True
        Application.DoEvents()
        Me.Show()
    End Sub
#End Region

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error in the load sequence, including a bad Correction.dat or a missing
        ' version file, jumps to errTriggered, which ends the application.
        On Error GoTo errTriggered
        ModeSelection = "Q3000"
        ' The second assignment replaces the first, so only the "Calib" branch below runs and
        ' Button5 ends up enabled.
        ModeSelection = "Calib"

        If ModeSelection = "OEM" Then
            Label1.Visible = True
        End If

        If ModeSelection = "Q3000" Then
            Label1.Visible = True
            Button5.Enabled = False
        End If

        If ModeSelection = "Calib" Then
            Button5.Enabled = True
            Label1.Visible = True
        End If

        MynameIs = "user"
        ' Sets deviceConnected and USBfound, which the record lookup below needs; the returned
        ' port number is not used.
        ScanUSB(1, 8)
        Dim aFileNo As Integer = FreeFile()
        Dim aFileName As String = "C:\Q3000data\Data\Correction.dat"
        If (System.IO.File.Exists(aFileName)) Then
            FileOpen(aFileNo, aFileName, OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
            ' Reads the whole g_systemInfo array from the binary file, and the search below walks
            ' up to 100 of its entries.
            FileGet(aFileNo, g_systemInfo)
            FileClose()
        Else
            g_blnMissingCorrection = True
            EditCCEOption = False
        End If

        If g_blnMissingCorrection Then
            formCorrectionInput.Show()

            ' Loops while the input form exists, keeping messages flowing so that form behaves as
            ' modal until it is closed and disposed.
            While formCorrectionInput.Created = True
                Application.DoEvents()
            End While

        End If

        'System Verify Information
        If g_blnMissingCorrection Then
            ' Runs after the block above, so if the input form leaves g_blnMissingCorrection set,
            ' it is shown a second time and the lookup is skipped.
            formCorrectionInput.Show()

            While formCorrectionInput.Created = True
                Application.DoEvents()
            End While
        Else
            Dim l_aCounter As Integer = 0
            Dim l_aSystemSerialNumber As String = ""
            ' The scan stops at a serial-number match, at the first empty serial number (treated
            ' as the end of the used records), or when the counter reaches 100.
            Do While l_aCounter <> 100
                l_aSystemSerialNumber = g_systemInfo(l_aCounter).deviceSerialNumber
                If (l_aSystemSerialNumber = deviceConnected) Then
                    'Correct CCE and SSN information.

                    g_Ratio.at_10mm = g_systemInfo(l_aCounter).valueAdjustment.at_10mm
                    g_Ratio.at_02mm = g_systemInfo(l_aCounter).valueAdjustment.at_02mm
                    ' Remembers the matched record so ButtonEditCCE can later show its values.
                    g_indexSystemInfo = l_aCounter
                    CalE10 = g_Ratio.at_10mm
                    CalE02 = g_Ratio.at_02mm

                    ss10 = String.Format("{0:f3}", CalE10)
                    ss02 = String.Format("{0:f3}", CalE02)
                    ' Keeps the units digit and the first three decimals, e.g. 0.985 gives "0.985"
                    ' and then "0" + "985" = "0985".
                    sstr10 = ss10.Substring(0, 1) + ss10.Substring(2, 3)
                    sstr02 = ss02.Substring(0, 1) + ss02.Substring(2, 3)
                    SerNo = deviceConnected
                    Dim aStrTest As String = ""
                    aFileNo = FreeFile()
                    aFileName = "C:\Q3000data\Data\CurrentRatio.txt"
                    ' A binary write does not shorten the file, so an older, longer one goes first.
                    If System.IO.File.Exists(aFileName) Then System.IO.File.Delete(aFileName)
                    FileOpen(aFileNo, aFileName, OpenMode.Binary, OpenAccess.Write, OpenShare.LockRead)
                    Dim l_strCCE As String = ""
                    ' Writes each value as four digits, e.g. 0.985 * 1000 = 985 gives "0985" and
                    ' 0.05 * 1000 = 50 gives "0050", so the two loops below find the length already right.
                    l_strCCE = Format(g_Ratio.at_10mm * 1000, "0000")
                    Do While (Len(l_strCCE) <> 4)
                        l_strCCE = "0" + l_strCCE
                    Loop
                    ' Appends the 0.2 mm value, e.g. "0985" + "0050" = "09850050".
                    l_strCCE = l_strCCE + Format(g_Ratio.at_02mm * 1000, "0000")
                    Do While (Len(l_strCCE) <> 8)
                        Dim l_aTest1 As String = l_strCCE.Substring(0, 4)
                        Dim l_aTest2 As String = "0"
                        l_strCCE = l_aTest1 + l_aTest2 + CStr(g_Ratio.at_02mm * 1000)
                    Loop
                    aStrTest = "System Serial Number" + vbTab + " = " + vbTab + deviceConnected + vbCr + vbCr + vbLf + vbCr + vbLf
                    FilePut(aFileNo, aStrTest)
                    aStrTest = "Correction Value" + vbTab + " =" + vbTab + l_strCCE + vbCr + vbCr + vbLf
                    FilePut(aFileNo, aStrTest)
                    aStrTest = vbCr + vbCr + vbLf + vbCr + vbLf + " *** DO NOT MODIFY!!! This are important information. ***"
                    FilePut(aFileNo, aStrTest)
                    FileClose()
                    ' Leaves l_aCounter below 100 and l_aSystemSerialNumber non-empty, so neither
                    ' follow-up branch below runs.
                    Exit Do
                ElseIf (g_systemInfo(l_aCounter).deviceSerialNumber = "") Then
                    'Exit Case and scan point error.
                    Exit Do
                Else
                    l_aCounter += 1
                End If
            Loop

            ' The counter reaches 100 only when all 100 records hold serial numbers and none
            ' matches the connected device.
            If l_aCounter >= 100 Then
                Dim l_strMessage As String = ""
                Dim l_strResult As String = ""
                l_strMessage = "System is not found current device information."
                l_strMessage = l_strMessage + "Inorder to input those information, the information space need clean up."
                l_strMessage = l_strMessage + vbCr + "Would you like to clean up the space and input device information?"
                l_strResult = CStr(MsgBox(l_strMessage, vbYesNo))

                If l_strResult = vbYes Then
                    ' Yes resets all 100 records in memory, deletes the file and collects new
                    ' values; No ends the application.
                    Array.Clear(g_systemInfo, 0, 100)
                    aFileName = "C:\Q3000data\Data\Correction.dat"
                    If (System.IO.File.Exists(aFileName)) Then
                        System.IO.File.Delete(aFileName)
                    End If
                    g_blnMissingCorrection = True
                    formCorrectionInput.Show()
                    While formCorrectionInput.Created = True
                        Application.DoEvents()
                    End While
                Else
                    End
                End If
            ElseIf l_aSystemSerialNumber = "" Then
                ' Reached when the scan stopped at an empty record, meaning the device is not yet
                ' stored, so its values are requested.
                formCorrectionInput.Show()
                While formCorrectionInput.Created = True
                    Application.DoEvents()
                End While
            End If
        End If

        Dim sr As New System.IO.StreamReader(New System.IO.FileStream(VerNoFile, _
        System.IO.FileMode.Open, System.IO.FileAccess.Read))
        ' Only the first line of VerNoFile is used.
        VerNo = sr.ReadLine()
        sr.Close()
        ' If no record matched, CalE10 and CalE02 keep whatever values they held before loading.
        TemCalE10 = CalE10
        TemCalE02 = CalE02
        SerNo = deviceConnected
        ' Clears the serial number reply left by ScanUSB so later readers start empty.
        ReceiveData = ""
        Exit Sub
errTriggered:
        MsgBox("The data file is damaged, please re-install the program.", , "Q3000")
        ' The input form may have been opened above, so it is closed before the application ends.
        formCorrectionInput.Close()
        End
        Exit Sub
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SerialPort1.Open()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SerialPort1.Close()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SerialPort1.DiscardInBuffer()

    End Sub

    ''' <summary>
    ''' Tries COM StartNum to EndNum in turn. For each port it sends "{ready}" twice, 500 ms apart,
    ''' then checks ReceiveData, which the DataReceived handler fills on its own thread; any
    ''' non-empty reply other than the echo is taken as the device serial number. Resume Next in the
    ''' error handler skips a failing statement, such as opening a port that does not exist, and the
    ''' loop goes on. Returns the port found, or 0 if none answered.
    ''' </summary>
    Private Function ScanUSB(ByVal StartNum As Integer, ByVal EndNum As Integer) As Integer
        Dim i As Integer
101:
        Dim Com As String
        Dim CurrentPort As Integer = 0
        On Error GoTo errTriggered
        ' Form5 is shown during the probe and closed on both the failure path and the success
        ' path.
        Form5.Show()
        Application.DoEvents()
        For i = StartNum To EndNum
            SerialPort1.PortName = "COM" & (i)
            SerialPort1.Close()
            Threading.Thread.Sleep(100)
            SerialPort1.Open()
            Com = "{ready}"
            SerialPort1.Write(Com)
            Threading.Thread.Sleep(500)
            SerialPort1.Write(Com)
            Threading.Thread.Sleep(500)
            If (ReceiveData <> "{ready}") And ReceiveData <> "" Then
                USBfound = True
                deviceConnected = ReceiveData
                CurrentPort = i
                ' Resets the flag the handler set, so later code sees only new replies.
                ReceiveFlag = 0
                SerialPort1.Close()
                Exit For
            End If
            SerialPort1.Close()
        Next
        SerialPort1.Close()
        ' With ScanUSB(1, 8) and no reply, i is 9 after the loop, so Ignore returns 9 and Retry
        ' jumps back to 101 and scans again.
        If CurrentPort = 0 Then

            Form5.Close()
            Dim msg As DialogResult
            msg = MessageBox.Show("Do not find the instrument or invalid ComPort setting", "Q3000", MessageBoxButtons.AbortRetryIgnore, _
                                  MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            Select Case msg
                Case MsgBoxResult.Abort
                    End
                Case MsgBoxResult.Retry
                    GoTo 101
                Case MsgBoxResult.Ignore
                    CurrentPort = i
            End Select

        End If
        Form5.Close()
        Return CurrentPort
errTriggered:
        Resume Next
    End Function

    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        On Error GoTo Err
        ' The 200 ms wait lets the rest of the reply arrive, so ReadExisting returns it whole
        ' rather than in pieces.
        System.Threading.Thread.Sleep(200)
        Dim received As String = SerialPort1.ReadExisting
        ' Only non-empty reads overwrite ReceiveData, and any error is swallowed by the empty
        ' handler.
        If received <> "" Then
            ReceiveData = received
            ReceiveFlag = 1
        End If
        Exit Sub
Err:

    End Sub

    Private Sub ButUserM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButUserM.Click
        On Error GoTo errTriggered
        ' Opens the PDF with whatever program the system associates with it; any failure shows the
        ' message below.
        System.Diagnostics.Process.Start(UserManualPDF)
        Exit Sub
errTriggered:
        MsgBox("Adobe Reader requested or missing the file.", , "Q3000")
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Errors jump to 101 at the end of the sub, so a failed form switch is silently ignored.
        On Error GoTo 101
        Dim msg As DialogResult
        MsgBox("We recommend that you contact your local distributor if this is the first time to use this function.",, "Diagnostic")
        ' Cancel is the default button and ends the sub; OK continues to the form switch.
        msg = MessageBox.Show("Continue the Diagnostic function?", "Q3000", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        Select Case msg
            Case MsgBoxResult.Ok
                Application.DoEvents()
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select
        Form2.Show()
        Application.DoEvents()
        Application.DoEvents()
        ' Form2 is shown first and messages are pumped twice so it paints before Formtest opens.
        Formtest.Show()
        Form2.Close()
        Me.Hide()
        Application.DoEvents()
        If USBfound = True Then
            Me.Hide()
        End If
        Form2.Close()
101:
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim msg As DialogResult
        Dim Register As String
        ' On Yes, two device commands are sent 5 seconds apart and the port is then closed; the UI
        ' thread blocks during the wait.
        msg = MessageBox.Show("Do you want to clean the position rod? ", "Q3000", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        Select Case msg
            Case MsgBoxResult.Yes
                ' The port is opened only when not already open, because opening an open port
                ' raises an error.
                If SerialPort1.IsOpen = False Then
                    SerialPort1.Open()
                End If
                Register = "{MH}"
                SerialPort1.Write(Register)
                System.Threading.Thread.Sleep(5000)
                Register = "{MD830}"
                SerialPort1.Write(Register)
                SerialPort1.Close()
            Case Else
        End Select
    End Sub

    Private Sub ButtonEditCCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditCCE.Click
        Dim password As String = ""
        ' EditCCEOption is set even when the password check fails.
        EditCCEOption = True
        password = InputBox("Please entry your password.", "SMA5000")

        ' On a match, g_blnUpdateCCE is set and the input form opens showing the current CCE,
        ' built from sstr10 and sstr02 set during load, e.g. "0985" + "0050".
        If password = My.Settings.EditCCEPassword Then
            g_blnUpdateCCE = True
            formCorrectionInput.Show()
            formCorrectionInput.labelOldCCE.Visible = True
            formCorrectionInput.Label1.Visible = True
            Dim strOldCCE As String = "Current CCE_No:    "
            strOldCCE = strOldCCE + CStr(g_systemInfo(g_indexSystemInfo).valueAdjustment.at_10mm * 1000)
            strOldCCE = strOldCCE + "-" + CStr(g_systemInfo(g_indexSystemInfo).valueAdjustment.at_02mm * 1000)
            formCorrectionInput.labelOldCCE.Text = "Current CCE No.: " + sstr10.ToString + sstr02.ToString
            formCorrectionInput.labelOldCCE.ForeColor = Color.Blue

            formCorrectionInput.Text = "Update CCE"
            Me.Hide()

        Else
            MsgBox("Invalid password. Please try again.")

        End If
    End Sub

    Private Sub ButChgCCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChgCCE.Click

    End Sub

    ''' <summary>
    ''' Uses the same confirm and form-switch sequence as Button5_Click_1, but opens FormInt, and
    ''' errors jump to 101.
    ''' </summary>
    Private Sub ButtIntensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtIntensity.Click
        On Error GoTo 101
        Dim msg As DialogResult
        MsgBox("Recommend contact your local distributor if this is your first time using this function.",, "Intensity")
        msg = MessageBox.Show("Continue Check Intensity?", "Warning!", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        Select Case msg
            Case MsgBoxResult.Ok
                Application.DoEvents()
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select
        Form2.Show()
        Application.DoEvents()
        Application.DoEvents()
        FormInt.Show()
        Form2.Close()
        Me.Hide()
        Application.DoEvents()
        If USBfound = True Then
            Me.Hide()
        End If
        Form2.Close()
101:
    End Sub

End Class
