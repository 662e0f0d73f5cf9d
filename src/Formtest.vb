' Formtest is a partial Windows Forms class that declares the form's controls and the per-form
' state the rest of the class works with. The controls include text boxes and labels grouped under
' 260, 280 and 380 with "a" and "b" variants, a serial port, buttons, panels, tooltips, print
' dialogs and a grid with six text columns. The fields hold serial receive state, integer readings
' for blank, re-blank and sample passes on channels a and b, double absorbance values, and
' parallel nR_ arrays indexed by one shared record position. The constructor builds the controls,
' and Dispose releases the component container before the base form tears down.
Imports System.IO.Ports


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Formtest
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These three text boxes, and the other WithEvents controls below, stay Nothing until
    ''' InitializeComponent assigns them, so no code may touch them before the constructor has run
    ''' it.
    ''' </summary>
    Friend WithEvents TextBox26010 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28010 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38010 As System.Windows.Forms.TextBox
    Friend WithEvents Label260 As System.Windows.Forms.Label
    Friend WithEvents Label280 As System.Windows.Forms.Label
    Friend WithEvents Label380 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because SerialPort1 is declared WithEvents, any Handles clause on its events attaches to
    ''' whatever object the field holds, and assigning a new port to the field moves those handlers
    ''' to the new object.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBoxa260 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxa280 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxa380 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxb260 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxb280 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxb380 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSamplea260 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSamplea280 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSamplea380 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSampleb260 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSampleb280 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSampleb380 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAbsb380 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAbsb280 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAbsb260 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAbsa380 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAbsa280 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAbsa260 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Two BindingSource fields are declared side by side, and nothing in this code links either of
    ''' them to the grid or to a text box.
    ''' </summary>
    Friend WithEvents Form1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Form1BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ButtonMeasure As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ButtonBlank As System.Windows.Forms.Button
    Friend WithEvents ButtonReport As System.Windows.Forms.Button
    Friend WithEvents ButtonCleanData As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDate As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The three ToolTip components are separate objects, so a tip set on a control through one of
    ''' them does not show through the others.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTipHelpBt As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxCali As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Three independent PrintDialog instances exist, and each one keeps its own printer settings
    ''' between uses.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDialog2 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDialog3 As System.Windows.Forms.PrintDialog
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox28002 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26002 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCoef02 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox38002 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBoxcoef10 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveCal As System.Windows.Forms.Button
    Friend WithEvents TextBoxNo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxcon10 As System.Windows.Forms.TextBox
    Friend WithEvents LabelSampleID As System.Windows.Forms.Label
    Friend WithEvents LabelUt As System.Windows.Forms.Label
    Friend WithEvents TextBoxSampleID As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxSampleType As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxCoef As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxDualwave As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMVM As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxHelp As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxStartCal As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCon02 As System.Windows.Forms.TextBox
    Friend WithEvents TBRun As System.Windows.Forms.TextBox
    Friend WithEvents TBNo As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ButIntenEv As System.Windows.Forms.Button
    Friend WithEvents TB26_10 As System.Windows.Forms.TextBox
    Friend WithEvents TB38_10 As System.Windows.Forms.TextBox
    Friend WithEvents TB28_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TB26_02 As System.Windows.Forms.TextBox
    Friend WithEvents TB38_02 As System.Windows.Forms.TextBox
    Friend WithEvents TB28_02 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonRe_calculate As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Int26002 As System.Windows.Forms.Label
    Friend WithEvents Int28010 As System.Windows.Forms.Label
    Friend WithEvents Int26010 As System.Windows.Forms.Label
    Friend WithEvents Int28002 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents L260Int10 As System.Windows.Forms.Label
    Friend WithEvents L280Int10 As System.Windows.Forms.Label
    Friend WithEvents L280Int02 As System.Windows.Forms.Label
    Friend WithEvents L260Int02 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Int28002L As System.Windows.Forms.Label
    Friend WithEvents Int26002L As System.Windows.Forms.Label
    Friend WithEvents Int28010L As System.Windows.Forms.Label
    Friend WithEvents Int26010L As System.Windows.Forms.Label
    ''' <summary>
    ''' These six DataGridViewTextBoxColumn fields are given as members so that code can reach
    ''' particular grid columns by name instead of by index.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' At class level Dim makes a field Private, so these fields can be reached only from Formtest,
    ''' including its other partial parts.
    ''' </summary>
    Dim nPortNum As Integer
    Dim ReceiveData As String   'RS232 Receive data
    ''' <summary>
    ''' Integer fields start at 0, so until something sets this flag the form reports that no RS232
    ''' data has arrived.
    ''' </summary>
    Dim ReceiveFlag As Integer  '1 : Have RS232 Receive data, 0 : Don't have data

    '//blank value
    Dim blank_a260, blank_a280, blank_a380 As Integer
    ''' <summary>
    ''' In VB.NET the As clause of a multi-name Dim applies to every name, so all six blank values
    ''' are Integer and start at 0.
    ''' </summary>
    Dim blank_b260, blank_b280, blank_b380 As Integer
    '//Re-blank value
    Dim Re_blank_a260, Re_blank_a280, Re_blank_a380 As Integer
    ''' <summary>
    ''' Re-blank readings are held apart from the first blank readings, so a second blank pass can
    ''' be kept without overwriting the first.
    ''' </summary>
    Dim Re_blank_b260, Re_blank_b280, Re_blank_b380 As Integer
    '//sample value
    Dim sample_a260, sample_a280, sample_a380 As Integer
    ''' <summary>
    ''' Raw sample readings are whole numbers, like the blank readings they sit beside.
    ''' </summary>
    Dim sample_b260, sample_b280, sample_b380 As Integer
    '//absorbance value
    Dim abs_a260, abs_a280, abs_a380 As Double
    ''' <summary>
    ''' Absorbances are Double, unlike the Integer readings they sit beside, so a value with a
    ''' fractional part is kept in full rather than rounded to a whole number.
    ''' </summary>
    Dim abs_b260, abs_b280, abs_b380 As Double

    ''' <summary>
    ''' An upper bound of 1000 gives indexes 0 through 1000, which is 1001 slots. Keep all the nR_
    ''' arrays the same size so that any index valid in one is valid in every other.
    ''' </summary>
    Dim nR_SampleID(1000) As String
    Dim nR_SampleType(1000) As String
    Dim nR_Abs260(1000) As String
    Dim nR_Abs280(1000) As String
    Dim nR_260280(1000) As String
    Dim nR_Con(1000) As String
    ''' <summary>
    ''' nR_Number is the only scalar among the nR_ fields. It starts at 0, and any value used to
    ''' index the arrays must stay between 0 and 1000 to avoid an IndexOutOfRangeException.
    ''' </summary>
    Dim nR_Number As Integer
    ''' <summary>
    ''' Date and ID number use the same upper bound of 1000 as the other nR_ arrays, which keeps one
    ''' index valid across every column of a record.
    ''' </summary>
    Dim nR_Date(1000) As String
    Dim nR_IDNo(1000) As String
    ' The coefficients that each record's values stand at, so Re-calculate applies a change once.
    Dim nR_CalE10(1000) As Double
    ''' <summary>
    ''' Double arrays start filled with 0.0, so a record slot that has never been written shows
    ''' coefficients of zero rather than Nothing.
    ''' </summary>
    Dim nR_CalE02(1000) As Double

    ''' <summary>
    ''' SleepNum defaults to 0 until something assigns it.
    ''' </summary>
    Dim SleepNum As Integer                    'for sleep function
    ''' <summary>
    ''' Declared As Object, DispSam can hold any type, and member calls on it are resolved at run
    ''' time, so a wrong member name fails only when that line runs.
    ''' </summary>
    Dim DispSam As Object
    Dim SamNo As Integer
    Dim CurrentSamID As String
    ''' <summary>
    ''' Both sample ID strings start as Nothing, so code comparing the current ID with the previous
    ''' one must handle the case where no sample has been seen yet.
    ''' </summary>
    Dim PreviousSamID As String

    ''' <summary>
    ''' The constructor only builds the controls, so every field declared above still holds its
    ''' language default when construction ends.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects may already be gone, so the container is released only on an explicit
            ' Dispose and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' MyBase.Dispose runs last, after the container has been released, so the form's own
            ' teardown happens once its components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
