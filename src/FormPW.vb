''' <summary>
''' A password dialog: the entered text is compared with three fixed strings, and each match shows
''' Form2, pumps messages, opens Formtest in its own layout, then closes this form and Form2 and
''' hides Form3; closing it by any route calls Form3.ShowMe.
''' </summary>
Public Class FormPW

    Private Sub ButtonEnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnt.Click
        If TextBoxPW.Text = "Q3000" Then
            Form2.Show()
            Application.DoEvents()
            Formtest.Show()
            Formtest.Size = New Size(735, 248)
            Formtest.Panel1.Visible = False
            ' Closing raises FormClosed, whose Form3.ShowMe is why Form3.Hide follows.
            Me.Close()
            Form2.Close()
            Form3.Hide()
        ElseIf TextBoxPW.Text = "qooo" Then
            Form2.Show()
            Application.DoEvents()
            Application.DoEvents()
            Formtest.Show()
            Form3.HideMe()
            Me.Close()
            Form2.Close()
            Form3.Hide()
        ElseIf TextBoxPW.Text = "qnnn" Then
            Form2.Show()
            Application.DoEvents()
            Formtest.Show()
            Formtest.Size = New Size(428, 535)
            Me.Close()
            Form2.Close()
            Form3.Hide()
        Else
            ' Any other text clears the box and keeps the dialog open for another try.
            TextBoxPW.Text = ""
        End If
        Application.DoEvents()
    End Sub

    Private Sub ButtonCanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCanc.Click
        Me.Close()
        Application.DoEvents()
    End Sub

    Private Sub FormPW_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on cancel and on success alike.
        Form3.ShowMe()
    End Sub

    Private Sub FormPW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
