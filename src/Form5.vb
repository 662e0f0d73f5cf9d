''' <summary>
''' Form2's wait dialog, widened to 300 px, saying the instrument is being searched for.
''' </summary>
Public Class Form5
    Inherits Form2

    Public Sub New()
        MyBase.New()
        Me.ClientSize = New System.Drawing.Size(300, 80)
        Me.Name = "Form5"
        Me.Label1.Text = "Searching for the instrument, please wait..."
    End Sub
End Class
