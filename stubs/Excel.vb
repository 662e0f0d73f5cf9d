' Stand-in for Excel's interop Application, compiled into the program only when not building on
' Windows. It holds what the forms call: Workbooks.Add, ActiveCell(row, col).Value and Visible.
' Setting Visible to True writes the cells, row by row, to Book1.csv in the working folder.
Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Private ReadOnly m_Cells As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Cell))

        Public ReadOnly Property ActiveCell(ByVal row As Integer, ByVal col As Integer) As Cell
            Get
                If Not m_Cells.ContainsKey(row) Then m_Cells(row) = New SortedDictionary(Of Integer, Cell)
                If Not m_Cells(row).ContainsKey(col) Then m_Cells(row)(col) = New Cell
                Return m_Cells(row)(col)
            End Get
        End Property

        Public WriteOnly Property Visible As Boolean
            Set(ByVal value As Boolean)
                If Not value Then Exit Property
                Dim lines As New List(Of String)
                Dim lastCol As Integer = 0
                For Each row In m_Cells.Values
                    lastCol = Math.Max(lastCol, row.Keys.Max())
                Next
                For r As Integer = 1 To If(m_Cells.Count = 0, 0, m_Cells.Keys.Max())
                    Dim fields(lastCol - 1) As String
                    For c As Integer = 1 To lastCol
                        If m_Cells.ContainsKey(r) AndAlso m_Cells(r).ContainsKey(c) Then
                            fields(c - 1) = """" & CStr(m_Cells(r)(c).Value).Replace("""", """""") & """"
                        End If
                    Next
                    lines.Add(String.Join(",", fields))
                Next
                IO.File.WriteAllLines("Book1.csv", lines)
            End Set
        End Property
    End Class

    Public Class Workbooks
        Public Sub Add()
        End Sub
    End Class

    Public Class Cell
        Public Property Value As Object
    End Class

End Namespace
