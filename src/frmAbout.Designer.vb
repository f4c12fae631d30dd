<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
    Friend WithEvents LProduct As System.Windows.Forms.Label
    Friend WithEvents LVersion As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LProduct = New System.Windows.Forms.Label
        Me.LVersion = New System.Windows.Forms.Label
        Me.OK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LProduct
        '
        Me.LProduct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LProduct.Location = New System.Drawing.Point(16, 16)
        Me.LProduct.Name = "LProduct"
        Me.LProduct.Size = New System.Drawing.Size(288, 23)
        Me.LProduct.TabIndex = 0
        '
        'LVersion
        '
        Me.LVersion.Location = New System.Drawing.Point(16, 44)
        Me.LVersion.Name = "LVersion"
        Me.LVersion.Size = New System.Drawing.Size(288, 23)
        Me.LVersion.TabIndex = 1
        '
        'OK
        '
        Me.OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK.Location = New System.Drawing.Point(229, 76)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 2
        Me.OK.Text = "OK"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 112)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.OK, Me.LVersion, Me.LProduct})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About PD2STPRO"
        Me.ResumeLayout(False)

    End Sub

End Class
