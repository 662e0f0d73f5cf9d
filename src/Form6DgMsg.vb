''' <summary>
''' Form2's dialog widened to 420 px, asking for a new measurement when the two path readings
''' disagree.
''' </summary>
Public Class Form6DgMsg
    Inherits Form2

    Public Sub New()
        MyBase.New()
        Me.ClientSize = New System.Drawing.Size(420, 80)
        Me.Name = "Form6DgMsg"
        Me.Label1.Text = "The 0.2 mm and 1 mm readings do not agree. Please measure again."
    End Sub
End Class
