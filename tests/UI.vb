Imports System.Reflection
Imports Microsoft.VisualBasic

''' <summary>
''' Test helper: runs the program's forms on one UI thread, as the program does, and answers their
''' dialogs from the test thread. Each test gets a fresh working folder with the program's data files
''' and an instrument.txt for the instrument stand-in.
''' </summary>
Friend Module UI
    Private ReadOnly m_Host As Control = StartHost()
    Friend ReadOnly Serial As String = "Q3K0001"

    ''' <summary>The program's default form instances; use them only on the UI thread.</summary>
    Friend ReadOnly Property Forms As Q3000.My.MyProject.MyForms
        Get
            Return Q3000.My.MyProject.Forms
        End Get
    End Property

    Private Function StartHost() As Control
        Dim host As Control = Nothing
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                host = New Control()
                                host.CreateControl()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(ready.WaitOne(30000), "the UI thread could not start")
        Return host
    End Function

    ''' <summary>Starts an action on the UI thread and returns at once.</summary>
    Friend Function Start(ByVal action As Action) As IAsyncResult
        Return m_Host.BeginInvoke(action)
    End Function

    ''' <summary>Waits for an action started by Start, at most 60 s.</summary>
    Friend Sub Finish(ByVal started As IAsyncResult)
        Assert.True(started.AsyncWaitHandle.WaitOne(60000), "the UI action did not finish")
        m_Host.EndInvoke(started)
    End Sub

    Friend Function Eval(Of T)(ByVal f As Func(Of T)) As T
        Return CType(m_Host.Invoke(f), T)
    End Function

    Friend Sub Run(ByVal action As Action)
        Finish(Start(action))
    End Sub

    ''' <summary>
    ''' Waits for an open dialog with a button of this text, types into its text box if asked,
    ''' clicks the button and returns the dialog's message.
    ''' </summary>
    Friend Function Answer(ByVal button As String, Optional ByVal typed As String = Nothing) As String
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        Do
            Dim message As String = Eval(Function() ClickIn(button, typed))
            If message IsNot Nothing Then Return message
            Assert.True(DateTime.Now < limit, "no dialog with a " & button & " button")
            Thread.Sleep(100)
        Loop
    End Function

    Private Function ClickIn(ByVal button As String, ByVal typed As String) As String
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse()
            If Not f.Visible Then Continue For
            Dim controls As List(Of Control) = AllControls(f)
            Dim target As Button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Visible And b.Enabled And b.Text.Replace("&", "") = button)
            If target Is Nothing Then Continue For
            If typed IsNot Nothing Then controls.OfType(Of TextBox).First(Function(b) b.Visible).Text = typed
            Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim message As String = If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
            target.PerformClick()
            Return message
        Next
        Return Nothing
    End Function

    Private Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(AllControls(c))
        Next
        Return found
    End Function

    ''' <summary>The rows of a table, each as its cells joined by "|".</summary>
    Friend Function Rows(ByVal grid As Func(Of DataGridView)) As String()
        Return Eval(Function() grid().Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))).ToArray())
    End Function

    Friend Function OpenForm(Of T As Form)() As T
        Return Eval(Function() Application.OpenForms.OfType(Of T).LastOrDefault(Function(f) f.Visible))
    End Function

    ''' <summary>
    ''' Closes every form the test left open, and makes a fresh working folder with the program's data
    ''' files, instrument.txt holding the given lines.
    ''' </summary>
    Friend Function NewFolder(ByVal ParamArray instrument() As String) As String
        Run(Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                    f.Close()
                Next
            End Sub)
        Dim folder As String = Path.Combine(Path.GetTempPath(), "q3000-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each name As String In New String() {"Verfile.txt", "Datarec.txt", "Q3000 USER MANUAL V3.3.1.pdf"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(folder, name))
        Next
        Environment.CurrentDirectory = folder
        SetInstrument(instrument)
        Return folder
    End Function

    Friend Sub SetInstrument(ByVal ParamArray lines() As String)
        File.WriteAllLines("instrument.txt", lines)
    End Sub

    ''' <summary>Writes Correction.dat as the program does, one CCE a serial number.</summary>
    Friend Sub WriteCorrection(ByVal ParamArray entries() As Object)
        Dim info(100) As Q3000.Module1.CalibrationInfo
        For i As Integer = 0 To entries.Length \ 3 - 1
            info(i).deviceSerialNumber = entries(3 * i)
            info(i).valueAdjustment.at_10mm = entries(3 * i + 1)
            info(i).valueAdjustment.at_02mm = entries(3 * i + 2)
        Next
        Dim n As Integer = FreeFile()
        FileOpen(n, CorrectionFile, OpenMode.Binary, OpenAccess.Write)
        FilePut(n, info)
        FileClose(n)
    End Sub

    Friend Const CorrectionFile As String = "C:\Q3000data\Data\Correction.dat"
    Friend Const RatioFile As String = "C:\Q3000data\Data\CurrentRatio.txt"

    ''' <summary>Starts the menu as the program does, with a CCE of 1 for the stand-in.</summary>
    Friend Sub OpenMenu()
        WriteCorrection(Serial, 1.0!, 1.0!)
        Run(Sub() Forms.Form3.Show())
    End Sub

    ''' <summary>Clicks a button of a form on the UI thread, and returns at once.</summary>
    Friend Function Click(ByVal button As Func(Of Button)) As IAsyncResult
        Return Start(Sub() button().PerformClick())
    End Function

    ''' <summary>Reads Correction.dat as the program does.</summary>
    Friend Function ReadCorrection() As Q3000.Module1.CalibrationInfo()
        Dim info(100) As Q3000.Module1.CalibrationInfo
        Dim n As Integer = FreeFile()
        FileOpen(n, CorrectionFile, OpenMode.Binary, OpenAccess.Read)
        FileGet(n, info)
        FileClose(n)
        Return info
    End Function
End Module

''' <summary>
''' Q3000.exe run as a child process in the working folder, for the jobs that end the program; a
''' person's clicks and typing reach it through X by xdotool.
''' </summary>
Friend Class Child
    Implements IDisposable
    Private ReadOnly m_Process As Process

    Public Sub New()
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Q3000.exe") & """")
        info.UseShellExecute = False
        info.WorkingDirectory = Environment.CurrentDirectory
        m_Process = Process.Start(info)
    End Sub

    Private Function Xdo(ByVal args As String) As String
        Dim info As New ProcessStartInfo("xdotool", args)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEndAsync().Result
            If Not p.WaitForExit(30000) Then p.Kill()
            Return output.Trim()
        End Using
    End Function

    ''' <summary>Waits for the visible window of this name (a form's title or a control's text).</summary>
    Public Function Window(ByVal name As String) As String
        Dim found As Task(Of String) = Task.Run(Function() Xdo("search --sync --onlyvisible --name ""^" & name & "$"""))
        Assert.True(found.Wait(30000), "no window " & name)
        Return found.Result.Split(ControlChars.Lf).Last()
    End Function

    ''' <summary>Clicks a point of a window, given as fractions of its width and height.</summary>
    Private Sub ClickAt(ByVal name As String, ByVal x As Double, ByVal y As Double)
        Dim info As New ProcessStartInfo("xwininfo", "-id " & Window(name))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim size As New Dictionary(Of String, Integer)
        Using p As Process = Process.Start(info)
            For Each line As String In p.StandardOutput.ReadToEnd().Split(ControlChars.Lf)
                Dim parts() As String = line.Split(":"c)
                If parts.Length = 2 Then size(parts(0).Trim()) = Val(parts(1))
            Next
        End Using
        Xdo("mousemove " & CInt(size("Absolute upper-left X") + x * size("Width")) & " " &
            CInt(size("Absolute upper-left Y") + y * size("Height")) & " click 1")
        Thread.Sleep(500)
    End Sub

    Public Sub Click(ByVal name As String)
        ClickAt(name, 0.5, 0.5)
    End Sub

    ''' <summary>Clicks into the box to the right of a label and types.</summary>
    Private Sub TypeBeside(ByVal label As String, ByVal text As String)
        ClickAt(label, 1.3, 0.5)
        Type(text)
    End Sub

    ''' <summary>Enters a CCE No. twice, confirms it and closes the program's last message.</summary>
    Public Sub EnterCce(ByVal cce As String)
        TypeBeside("Input the CCE No.:", cce)
        TypeBeside("Confirm the CCE No.:", cce)
        Click("&OK")
        Click("Yes")
        Click("OK")
    End Sub

    Public Sub Type(ByVal text As String)
        Xdo("type " & text)
    End Sub

    Public Function Ended() As Integer
        Assert.True(m_Process.WaitForExit(30000), "the program did not end")
        Return m_Process.ExitCode
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Process.HasExited Then m_Process.Kill()
    End Sub
End Class
