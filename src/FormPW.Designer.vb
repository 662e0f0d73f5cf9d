<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPW
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPW))
        Me.ButtonCanc = New System.Windows.Forms.Button
        Me.ButtonEnt = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxPW = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'ButtonCanc
        '
        Me.ButtonCanc.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonCanc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonCanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCanc.Location = New System.Drawing.Point(147, 81)
        Me.ButtonCanc.Name = "ButtonCanc"
        Me.ButtonCanc.Size = New System.Drawing.Size(85, 23)
        Me.ButtonCanc.TabIndex = 0
        Me.ButtonCanc.Text = "Cancel"
        Me.ButtonCanc.UseVisualStyleBackColor = False
        '
        'ButtonEnt
        '
        Me.ButtonEnt.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonEnt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonEnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEnt.Location = New System.Drawing.Point(32, 81)
        Me.ButtonEnt.Name = "ButtonEnt"
        Me.ButtonEnt.Size = New System.Drawing.Size(87, 23)
        Me.ButtonEnt.TabIndex = 1
        Me.ButtonEnt.Text = "Enter"
        Me.ButtonEnt.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Password"
        '
        'TextBoxPW
        '
        Me.TextBoxPW.Location = New System.Drawing.Point(113, 32)
        Me.TextBoxPW.Name = "TextBoxPW"
        Me.TextBoxPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPW.Size = New System.Drawing.Size(119, 20)
        Me.TextBoxPW.TabIndex = 3
        '
        'FormPW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(266, 140)
        Me.Controls.Add(Me.TextBoxPW)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonEnt)
        Me.Controls.Add(Me.ButtonCanc)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCanc As System.Windows.Forms.Button
    Friend WithEvents ButtonEnt As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPW As System.Windows.Forms.TextBox
End Class
