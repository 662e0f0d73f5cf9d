' Declares a Windows Forms window whose controls, including a serial port, a data grid and print
' dialogs, are WithEvents fields, along with private state for readings and record results. The
' constructor runs InitializeComponent before anything else, so each control field stays Nothing
' until that call assigns it. Dispose releases the components container and then always hands off
' to the base form. The private fields fall into four groups: Integer sets named blank, Re_blank
' and sample; Double values in the abs set; parallel fixed-size nR_ arrays indexed by record; and
' smaller Rep arrays. All of this state lives on the instance and can be reached by any part of
' this partial class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormInt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Code that reads a control field must run after InitializeComponent, because the fields are
    ''' Nothing before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), not from
            ' finalization, and only when it was created; otherwise components stays Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the form's own window and child controls, so it must come
            ' last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause on them rebinds automatically
    ''' whenever a new control object is assigned to the field.
    ''' </summary>
    Friend WithEvents TextBox26010 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28010 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38010 As System.Windows.Forms.TextBox
    Friend WithEvents Label260 As System.Windows.Forms.Label
    Friend WithEvents Label280 As System.Windows.Forms.Label
    Friend WithEvents Label380 As System.Windows.Forms.Label
    ''' <summary>
    ''' Every read from or write to the port goes through this single shared instance, so only one
    ''' port can be open on this form at a time.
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTipHelpBt As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxCali As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDialog2 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDialog3 As System.Windows.Forms.PrintDialog
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox28002 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26002 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TeBsh As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These columns define the grid's layout; rows added to DataGridView1 must supply cells in
    ''' this column order.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' At class level, Dim makes these fields Private, and they start at their defaults: Integer 0,
    ''' String Nothing, Double 0.0.
    ''' </summary>
    Dim nPortNum As Integer
    Dim ReceiveData As String
    Dim ReceiveFlag As Integer
    ''' <summary>
    ''' The blank, Re_blank and sample sets each hold six Integers, with names pairing a and b with
    ''' 260, 280 and 380, so whole numbers are stored without any fraction.
    ''' </summary>
    Dim blank_a260 As Integer
    Dim blank_a280 As Integer
    Dim blank_a380 As Integer
    Dim blank_b260 As Integer
    Dim blank_b280 As Integer
    Dim blank_b380 As Integer
    Dim Re_blank_a260 As Integer
    Dim Re_blank_a280 As Integer
    Dim Re_blank_a380 As Integer
    Dim Re_blank_b260 As Integer
    Dim Re_blank_b280 As Integer
    Dim Re_blank_b380 As Integer
    Dim sample_a260 As Integer
    Dim sample_a280 As Integer
    Dim sample_a380 As Integer
    Dim sample_b260 As Integer
    Dim sample_b280 As Integer
    Dim sample_b380 As Integer
    ''' <summary>
    ''' Unlike the Integer sets above, these are Double, so any value derived from them keeps its
    ''' fraction.
    ''' </summary>
    Dim abs_a260 As Double
    Dim abs_a280 As Double
    Dim abs_a380 As Double
    Dim abs_b260 As Double
    Dim abs_b280 As Double
    Dim abs_b380 As Double
    ''' <summary>
    ''' A VB bound of 1000 gives 1001 slots, indexed 0 to 1000, and an index past 1000 raises
    ''' IndexOutOfRangeException; the nR_ arrays share the same index, so one record sits at the
    ''' same position in each.
    ''' </summary>
    Dim nR_SampleID(1000) As String
    Dim nR_SampleType(1000) As String
    Dim nR_Abs260(1000) As String
    Dim nR_Abs280(1000) As String
    Dim nR_260280(1000) As String
    Dim nR_Con(1000) As String
    Dim nR_Number As Integer
    Dim nR_Date(1000) As String
    Dim nR_IDNo(1000) As String
    ' The coefficients that each record's values stand at, so Re-calculate applies a change once.
    Dim nR_CalE10(1000) As Double
    ''' <summary>
    ''' This array has the same 0 to 1000 bound as nR_CalE10, so the two coefficients of a record
    ''' sit at the same index.
    ''' </summary>
    Dim nR_CalE02(1000) As Double
    ''' <summary>
    ''' The Rep arrays have 101 slots, indexed 0 to 100, which is far fewer than the nR_ arrays, so
    ''' their indexes cannot follow the record index past 100.
    ''' </summary>
    Dim Rep26010(100) As Integer
    Dim Rep28010(100) As Integer
    Dim Rep26002(100) As Integer
    Dim Rep28002(100) As Integer
    Dim IntNumber As Integer
    ''' <summary>
    ''' The H and L Integers come in pairs with the same suffixes as the Rep arrays and the TextBox
    ''' fields.
    ''' </summary>
    Dim H26010 As Integer
    Dim L26010 As Integer
    Dim H28010 As Integer
    Dim L28010 As Integer
    Dim H26002 As Integer
    Dim L26002 As Integer
    Dim H28002 As Integer
    Dim L28002 As Integer
    Dim SleepNum As Integer
    ''' <summary>
    ''' Because DispSam is typed as Object, member access on it is late-bound and checked only at
    ''' run time.
    ''' </summary>
    Dim DispSam As Object
    Dim SamNo As Integer
    Dim CurrentSamID As String
    ''' <summary>
    ''' CurrentSamID and PreviousSamID both start as Nothing, so a comparison between them before
    ''' either is assigned sees two Nothing values.
    ''' </summary>
    Dim PreviousSamID As String
    ''' <summary>
    ''' MaxCh starts at 0 until some code assigns it.
    ''' </summary>
    Dim MaxCh As Integer
End Class
