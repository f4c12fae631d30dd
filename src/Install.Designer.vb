<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Install
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PrKey As System.Windows.Forms.TextBox
    Friend WithEvents ActivationKey As System.Windows.Forms.TextBox
    Friend WithEvents InstallButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PrKey = New System.Windows.Forms.TextBox
        Me.ActivationKey = New System.Windows.Forms.TextBox
        Me.InstallButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Product key"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Activation key"
        '
        'PrKey
        '
        Me.PrKey.Location = New System.Drawing.Point(112, 14)
        Me.PrKey.Name = "PrKey"
        Me.PrKey.Size = New System.Drawing.Size(240, 20)
        Me.PrKey.TabIndex = 1
        '
        'ActivationKey
        '
        Me.ActivationKey.Location = New System.Drawing.Point(112, 46)
        Me.ActivationKey.Name = "ActivationKey"
        Me.ActivationKey.Size = New System.Drawing.Size(240, 20)
        Me.ActivationKey.TabIndex = 3
        '
        'InstallButton
        '
        Me.InstallButton.Location = New System.Drawing.Point(277, 80)
        Me.InstallButton.Name = "InstallButton"
        Me.InstallButton.Size = New System.Drawing.Size(75, 23)
        Me.InstallButton.TabIndex = 4
        Me.InstallButton.Text = "Install"
        '
        'Install
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(368, 116)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.InstallButton, Me.ActivationKey, Me.PrKey, Me.Label2, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Install"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Renew / Repair Activation key"
        Me.ResumeLayout(False)

    End Sub

End Class
