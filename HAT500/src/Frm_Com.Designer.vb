<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Com
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboBaud = New System.Windows.Forms.ComboBox()
        Me.CboParity = New System.Windows.Forms.ComboBox()
        Me.CboStopBits = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 50)
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 82)
        Me.Label3.Name = "Label3"
        '
        'CboBaud
        '
        Me.CboBaud.Items.AddRange(New Object() {"2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.CboBaud.Location = New System.Drawing.Point(110, 15)
        Me.CboBaud.Name = "CboBaud"
        Me.CboBaud.Size = New System.Drawing.Size(120, 20)
        Me.CboBaud.TabIndex = 0
        '
        'CboParity
        '
        Me.CboParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboParity.Location = New System.Drawing.Point(110, 47)
        Me.CboParity.Name = "CboParity"
        Me.CboParity.Size = New System.Drawing.Size(120, 20)
        Me.CboParity.TabIndex = 1
        '
        'CboStopBits
        '
        Me.CboStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStopBits.Items.AddRange(New Object() {"1", "2"})
        Me.CboStopBits.Location = New System.Drawing.Point(110, 79)
        Me.CboStopBits.Name = "CboStopBits"
        Me.CboStopBits.Size = New System.Drawing.Size(120, 20)
        Me.CboStopBits.TabIndex = 2
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(74, 118)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 25)
        Me.OK_Button.TabIndex = 3
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(155, 118)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 25)
        Me.Cancel_Button.TabIndex = 4
        '
        'Frm_Com
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(250, 158)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.Label3, Me.CboBaud, Me.CboParity, Me.CboStopBits, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Com"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents CboParity As System.Windows.Forms.ComboBox
    Friend WithEvents CboStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
