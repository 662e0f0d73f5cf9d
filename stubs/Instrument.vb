' Stand-in for the UV absorbance instrument behind the serial port (see SerialPort.vb). It reads
' instrument.txt in the working folder at every command; every key is optional:
'   port COM3            the port the instrument answers on
'   serial Q3K0001       the serial number that "{ready}" answers
'   lamp 2500 2500 2500  lamp counts at 260, 280 and 380 nm
'   sample 0 0 0         sample absorbance per 10 mm at 260, 280 and 380 nm
' Every command it receives is written to standard output.
Friend Module Instrument

    Friend Function Setting(ByVal key As String, ByVal fallback As String) As String
        If IO.File.Exists("instrument.txt") Then
            For Each line As String In IO.File.ReadAllLines("instrument.txt")
                Dim parts() As String = line.Trim().Split(New Char() {" "c, ControlChars.Tab}, 2, StringSplitOptions.RemoveEmptyEntries)
                If parts.Length = 2 AndAlso String.Compare(parts(0), key, True) = 0 Then Return parts(1).Trim()
            Next
        End If
        Return fallback
    End Function

    ''' <summary>
    ''' "{ready}" answers the serial number; "{asp02}" (0.2 mm) and "{asp10}" (1 mm) answer three
    ''' 4-digit counts; motor commands answer nothing.
    ''' </summary>
    Friend Function Answer(ByVal command As String) As String
        Console.WriteLine(command)
        Select Case command
            Case "{ready}"
                Return Setting("serial", "Q3K0001")
            Case "{asp02}"
                Return Counts(0.2)
            Case "{asp10}"
                Return Counts(1.0)
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Each count is lamp * 10 ^ (-absorbance * path / 10 mm), given in the order 260, 380, 280.
    ''' </summary>
    Private Function Counts(ByVal pathMm As Double) As String
        Dim lamp() As String = Setting("lamp", "2500 2500 2500").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim sample() As String = Setting("sample", "0 0 0").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Counts = ""
        For Each i As Integer In New Integer() {0, 2, 1}
            Counts &= Math.Round(Val(lamp(i)) * 10 ^ (-Val(sample(i)) * pathMm / 10)).ToString("0000")
        Next
    End Function

End Module
