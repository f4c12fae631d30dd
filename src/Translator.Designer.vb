<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Translator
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
    Friend WithEvents FileName As System.Windows.Forms.TextBox
    Friend WithEvents Browse As System.Windows.Forms.Button
    Friend WithEvents TranslateButton As System.Windows.Forms.Button
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.FileName = New System.Windows.Forms.TextBox
        Me.Browse = New System.Windows.Forms.Button
        Me.TranslateButton = New System.Windows.Forms.Button
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Plant design file"
        '
        'FileName
        '
        Me.FileName.Location = New System.Drawing.Point(120, 14)
        Me.FileName.Name = "FileName"
        Me.FileName.Size = New System.Drawing.Size(280, 20)
        Me.FileName.TabIndex = 1
        '
        'Browse
        '
        Me.Browse.Location = New System.Drawing.Point(408, 12)
        Me.Browse.Name = "Browse"
        Me.Browse.Size = New System.Drawing.Size(75, 23)
        Me.Browse.TabIndex = 2
        Me.Browse.Text = "Browse..."
        '
        'TranslateButton
        '
        Me.TranslateButton.Location = New System.Drawing.Point(408, 48)
        Me.TranslateButton.Name = "TranslateButton"
        Me.TranslateButton.Size = New System.Drawing.Size(75, 23)
        Me.TranslateButton.TabIndex = 3
        Me.TranslateButton.Text = "Translate"
        '
        'OpenFile
        '
        Me.OpenFile.Filter = "Plant design files (*.txt)|*.txt|All files (*.*)|*.*"
        '
        'Translator
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(496, 84)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TranslateButton, Me.Browse, Me.FileName, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Translator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PD2STPRO"
        Me.ResumeLayout(False)

    End Sub

End Class
