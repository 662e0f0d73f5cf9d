''' <summary>
''' Takes an eight-digit correction code typed twice, checks it and, once the user confirms, splits
''' it into two ratios that go into shared globals and two files. OK_Click first runs IsValidData,
''' then picks a slot in g_systemInfo. It writes a readable CurrentRatio.txt, then the whole
''' g_systemInfo array to Correction.dat, clears the missing and update flags, and ends the program.
''' Cancel either returns to Form3 or ends the program.
''' </summary>
Public Class formCorrectionInput
    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        Dim b, s As String
        Dim hndFile As Integer
        Dim i As Integer

        If IsValidData() = True Then

            ' Only the first box gets the eight-digit check, but exact equality with it means the
            ' second box must hold the same eight digits.
            If textboxRatio1.Text = textboxRatio2.Text Then
                s = "Please chek the values entered are correct."
                s = s + vbCr + vbCr + vbTab + textboxRatio1.Text.ToString
                b = MsgBox(s, MsgBoxStyle.YesNo)
                ' Yes saves and exits; any other answer clears both boxes so the code is typed
                ' again.
                If b = vbYes Then
                    '*** update correction file
                    If g_blnMissingCorrection Then
                        '*** create new data
                        g_indexSystemInfo = 0
                    Else
                        '*** update data
                        If g_blnUpdateCCE Then
                        Else
                            ' Picks the first entry with an empty serial number as the free slot.
                            ' New data always reuses slot 0, and the update-CCE branch keeps
                            ' whatever g_indexSystemInfo already held.
                            For i = 0 To 99
                                If g_systemInfo(i).deviceSerialNumber = "" Then _
                                    Exit For
                            Next i
                            g_indexSystemInfo = i
                        End If
                    End If

                    Dim szCurrentRatioFname As String

                    szCurrentRatioFname = ""
                    hndFile = FreeFile()

                    ' Each half of the eight-digit code becomes a ratio by implicit
                    ' string-to-number conversion: "12345678" gives 1.234 and 5.678. IsValidData has
                    ' made sure of the eight digits that both slices need.
                    g_Ratio.at_10mm = textboxRatio1.Text.Substring(0, 4) / 1000
                    g_Ratio.at_02mm = textboxRatio1.Text.Substring(4, 4) / 1000

                    ' CalE10 and CalE02 get the same ratios, so code reading them sees the new
                    ' values before the program ends.
                    CalE10 = g_Ratio.at_10mm
                    CalE02 = g_Ratio.at_02mm

                    ' *** save in text file for p.c. files use
                    Dim strText As String

                    strText = ""

                    hndFile = FreeFile()

                    szCurrentRatioFname = "C:\Q3000data\Data\CurrentRatio.txt"
                    ' A binary write does not shorten the file, so an older, longer one goes first.
                    If System.IO.File.Exists(szCurrentRatioFname) Then System.IO.File.Delete(szCurrentRatioFname)

                    FileOpen(hndFile, szCurrentRatioFname, OpenMode.Binary, OpenAccess.Write, OpenShare.LockRead)

                    ' Each text line ends with vbCr followed by two vbCrLf pairs.
                    strText = "System Serial Number" & vbTab & " = " & vbTab & deviceConnected & vbCr & vbCrLf & vbCrLf
                    FilePut(hndFile, strText)

                    strText = "Correction Value" & vbTab & " =" & vbTab & textboxRatio1.Text & vbCr & vbCrLf & vbCrLf
                    FilePut(hndFile, strText)

                    strText = vbCr & vbCrLf & vbCrLf & " *** DO NOT MODIFY!!! This are important information. ***"
                    FilePut(hndFile, strText)
                    ' FileClose with no arguments closes every file opened through FileOpen, so it
                    ' also covers hndFile.
                    FileClose()

                    ' The slot is filled only after the text file is written, so Correction.dat
                    ' below carries the new serial number and ratios.
                    g_systemInfo(g_indexSystemInfo).deviceSerialNumber = deviceConnected
                    g_systemInfo(g_indexSystemInfo).valueAdjustment.at_10mm = g_Ratio.at_10mm
                    g_systemInfo(g_indexSystemInfo).valueAdjustment.at_02mm = g_Ratio.at_02mm

                    hndFile = FreeFile()
                    szCurrentRatioFname = "C:\Q3000data\Data\Correction.dat"

                    FileOpen(hndFile, szCurrentRatioFname, OpenMode.Binary, OpenAccess.Write, OpenShare.LockRead)
                    ' Passing the array writes all of its elements in one call, empty slots
                    ' included.
                    FilePut(hndFile, g_systemInfo)
                    FileClose()

                    g_blnMissingCorrection = False
                    g_blnUpdateCCE = False


                    MsgBox("The program will be close.")

                    ' After both forms close, End stops the whole application at once.
                    Me.Close()
                    Form3.Close()
                    End

                Else
                    textboxRatio1.Text = ""
                    textboxRatio2.Text = ""
                    textboxRatio1.Select()
                End If
            Else
                s = "The input values do not match.  Please try again."
                MsgBox(s)
                textboxRatio1.Text = ""
                textboxRatio2.Text = ""
                textboxRatio1.Select()
            End If

        End If

    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
        ' With EditCCEOption set, the flag is cleared and Form3 shown again; otherwise End stops
        ' the application.
        If EditCCEOption = True Then
            EditCCEOption = False
            Form3.Show()
            Me.Close()
        Else
            End
        End If
    End Sub

    Private Function IsValidData() As Boolean
        ' AndAlso stops at the first failing check, so only one error message shows and focus
        ' stays on that box.
        Return _
            IsPresent(textboxRatio1, "1st") AndAlso _
            IsPresent(textboxRatio2, "2nd") AndAlso _
            IsInt32(textboxRatio1, "1st") AndAlso _
            IsInt32(textboxRatio2, "2nd") AndAlso _
            IsEightDigits(textboxRatio1, "1st")
    End Function

    Private Function IsPresent( _
            ByVal textBox As TextBox, ByVal name As String) As Boolean
        If textBox.Text = "" Then
            MessageBox.Show(name + " is a required field.", "Entry Error")
            textBox.Select()
            Return False
        End If
        Return True
    End Function

    Private Function IsEightDigits(ByVal textBox As TextBox, _
            ByVal name As String) As Boolean
        ' The pattern needs exactly eight characters, each a digit: "1234567" and "1234567a" fail.
        ' IsInt32 runs first, so text such as "+1234567" parses but is still rejected here.
        If Not textBox.Text Like "########" Then
            MessageBox.Show(name + " must be 8 digits.", "Entry Error")
            textBox.Select()
            textBox.SelectAll()
            Return False
        End If
        Return True
    End Function

    Private Function IsDecimal(ByVal textBox As TextBox, _
            ByVal name As String) As Boolean
        Try
            ' The converted value is thrown away; only whether Convert.ToDecimal raises
            ' FormatException decides the result.
            Convert.ToDecimal(textBox.Text)
            Return True
        Catch ex As FormatException
            MessageBox.Show(name + " must be a decimal value.", "Entry Error")
            textBox.Select()
            textBox.SelectAll()
            Return False
        End Try
    End Function

    Private Function IsInt32(ByVal textBox As TextBox, _
            ByVal name As String) As Boolean
        Try
            ' Text such as "abc" raises FormatException, which shows the message, selects the text
            ' and returns False.
            Convert.ToInt32(textBox.Text)
            Return True
        Catch ex As FormatException
            MessageBox.Show(name + " must be an integer value.", "Entry Error")
            textBox.Select()
            textBox.SelectAll()
            Return False
        End Try
    End Function

    Private Sub formCorrectionInput_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    End Sub
End Class
