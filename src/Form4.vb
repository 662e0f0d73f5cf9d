''' <summary>
''' The Protein A280 screen: the measurement screen under its own title.
''' </summary>
Public Class Form4
    Inherits Formtest

    Public Sub New()
        MyBase.New()
        Me.Text = "Protein A280"
    End Sub
End Class
