' Holds state shared across the forms: file locations, calibration coefficients, serial port
' fields, the reply flag and data that the polling loops read, and intensity buffers. ScanUSB
' finds the device by writing a ready command to each COM port in a range and comparing the stored
' reply. PortSub waits on ReceiveFlag the same way the form code does. CheckRatio and
' CheckInfinite test computed values and report a problem by showing a message and setting
' TryAgain.
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Office.Interop


Module Module1
    ''' <summary>
    ''' Dir ends in a backslash, so file names such as FileName can be appended to it directly;
    ''' Databackup already holds a full path.
    ''' </summary>
    Public Const Dir As String = "C:\Q3000File\"
    Public Const FileName As String = "Datarec.txt"
    Public Const SerialNoFile As String = "Serfile.txt"
    Public Const VerNoFile As String = "Verfile.txt"
    Public Const UserManualPDF As String = "Q3000 USER MANUAL V3.3.1.pdf"
    Public Const QuickRef As String = "Quick Reference V2.1.pdf"
    Public Const MaintCal As String = "MAINTENANCE AND CALIBRATION 1.1.pdf"

    Public Const DataBk As String = "DatarecBk.txt"
    Public Const Filebk As String = "Datarecb.Txt"

    Public Const Databackup As String = "C:\Q3000File\Databkup.TXT"
    ''' <summary>
    ''' DateTime.Today is read once, when the module is first used, so this holds that date at
    ''' midnight and does not advance.
    ''' </summary>
    Public DateandTime As DateTime = DateTime.Today
    'usb
    Public iin As Integer
    Public USBfound As Boolean
    'CCE    Coef
    Public TemCalE10 As Double
    Public TemCalE02 As Double

    Public Const MeasurePath As String = "Calrec"
    Public con As Integer
    Public CalE10 As Double
    Public CalE02 As Double

    Public LMeasure As Boolean

    ''' <summary>
    ''' These form the hand-off with the reply handler: a polling loop waits for ReceiveFlag to
    ''' become 1, reads ReceiveData, then resets the flag to 0.
    ''' </summary>
    Public ReceiveData As String
    Public Mainport As System.IO.Ports.SerialPort
    Public ReceiveFlag As Integer
    Public SerNo As String
    Public VerNo As String
    Public MynameIs As String
    Public TryAgain As Boolean
    Structure Correction
        Dim at_10mm As Single
        Dim at_02mm As Single
    End Structure
    Public g_Ratio As Correction
    ''' <summary>
    ''' With an upper bound of 1000, each array holds 1001 elements, indexed 0 to 1000.
    ''' </summary>
    Public Inten260_02(1000) As Integer
    Public Inten380_02(1000) As Integer
    Public Inten280_02(1000) As Integer
    Public Inten260_10(1000) As Integer
    Public Inten380_10(1000) As Integer
    Public Inten280_10(1000) As Integer
    Public ss10 As String
    Public ss02 As String
    Public sstr10 As String
    Public sstr02 As String
    Public deviceConnected As String = "123"

    Structure CalibrationInfo
        Dim deviceSerialNumber As String
        Dim valueAdjustment As Correction

    End Structure
    ''' <summary>
    ''' g_systemInfo has 101 entries, 0 to 100. g_indexSystemInfo starts at -1, which is outside
    ''' that range.
    ''' </summary>
    Public g_systemInfo(100) As CalibrationInfo
    Public g_indexSystemInfo As Integer = -1
    Public g_blnMissingCorrection As Boolean = False
    Public g_blnUpdateCCE As Boolean = False
    Public EditCCEOption As Boolean = False
    ''' <summary>
    ''' Checks the ratio only when Data02 is below 1.0 and Data10 is above 0.001. For example, 0.5
    ''' and 0.55 give 0.909, which is below 0.94 and shows the dialog. A ratio inside the band
    ''' leaves TryAgain as it was; skipping the check sets it False.
    ''' </summary>
    Public Sub CheckRatio(ByRef Data02 As Double, ByRef Data10 As Double)
        If Data02 < 1.0 And Data10 > 0.001 Then
            If Data02 / Data10 < 0.94 Or Data02 / Data10 > 1.04 Then
                Form6DgMsg.Show()
                TryAgain = True

            End If
        Else
            TryAgain = False
        End If

    End Sub

    ''' <summary>
    ''' Each infinite value jumps to the shared L0 inside the last branch, so the same message and
    ''' TryAgain = True follow whichever argument was infinite. When none is infinite, TryAgain is
    ''' left unchanged.
    ''' </summary>
    Sub CheckInfinite(ByRef A260_02 As Double, ByRef A260_10 As Double, ByRef A280_02 As Double, ByRef A280_10 As Double)

        If A260_02 = Double.PositiveInfinity Or _
            A260_02 = Double.NegativeInfinity Then
            GoTo L0
        ElseIf A260_10 = Double.PositiveInfinity Or _
               A260_10 = Double.NegativeInfinity Then
            GoTo L0
        ElseIf A280_02 = Double.PositiveInfinity Or _
               A280_02 = Double.NegativeInfinity Then
            GoTo L0
        ElseIf A280_10 = Double.PositiveInfinity Or _
               A280_10 = Double.NegativeInfinity Then
L0:

            MsgBox("Q3000  Error1 :USB connection error, unplug and plug USB cable", vbOKOnly, "Q3000")
            TryAgain = True
            Exit Sub
        End If
    End Sub

    Sub TryCancelSub()

    End Sub

    ''' <summary>
    ''' Sends nothing; it only polls ReceiveFlag every 100 ms and leaves it at 1 on return, so
    ''' callers must clear it before the next wait.
    ''' </summary>
    Sub PortSub(ByVal nnss As String)
        Dim i As Integer


        'COM port setting
        ' Waits for the flag that the data handler sets; a reply ends the wait and returns.
        i = 0
        While ReceiveFlag <> 1

            Thread.Sleep(100)
            i = i + 1
            If i > 50 Then
                If MsgBox("Q3000  Error1 :USB connection error, unplug and plug USB cable", vbOKOnly, "Q3000") = vbOK Then
                    GoTo L0

                End If
            End If
        End While
        Exit Sub
' After five seconds without a reply, End stops the whole application, not just this Sub.
L0:
        End


    End Sub

    ''' <summary>
    ''' Tries COM StartNum to COM EndNum in order and returns the first port whose reply is exactly
    ''' ready. For example, a range of 1 to 20 with the device on COM5 returns 5 and leaves iin at
    ''' 5. The port is closed either way.
    ''' </summary>
    Public Function ScanUSB(ByVal StartNum As Integer, ByVal EndNum As Integer) As Integer

        ' Resume Next continues after any failing statement, so a port that cannot be opened still
        ' has its remaining steps tried, and the scan moves on.
        On Error GoTo L0
101:
        Dim c As String
        Dim ValueFound As Integer
        Dim dr As DialogResult
        ValueFound = 0
        For iin = StartNum To EndNum
            ReceiveData = ""
            Mainport.PortName = "COM" & iin

            Mainport.Close()
            Thread.Sleep(100)

            Mainport.Open()
            c = "{ready}"

            Mainport.Write(c)
            Thread.Sleep(500)
            Mainport.Write(c)
            Thread.Sleep(500)
            If ReceiveData = "ready" Then

                USBfound = True
                ValueFound = iin
                ReceiveFlag = 0
                ReceiveData = ""
                Mainport.Close()
                Exit For
            Else
                Mainport.Close()

            End If
        Next
        ' Retry restarts the whole scan at label 101; Cancel, the default button, returns 0.
        If ValueFound = 0 Then
            dr = MessageBox.Show("Do not find the device!", "Q3000", MessageBoxButtons.RetryCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If dr = DialogResult.Retry Then GoTo 101

        End If
        ScanUSB = ValueFound
        Exit Function
L0:
        Resume Next

        Return ValueFound
    End Function

End Module
