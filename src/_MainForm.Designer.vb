Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _MainForm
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Public WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Public WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Public WithEvents MInterface As System.Windows.Forms.MenuItem
    Public WithEvents MPD2STPRO As System.Windows.Forms.MenuItem
    Public WithEvents MClose As System.Windows.Forms.MenuItem
    Friend WithEvents MOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MUnits As System.Windows.Forms.MenuItem
    Friend WithEvents MDefaultMat As System.Windows.Forms.MenuItem
    Public WithEvents MHelp As System.Windows.Forms.MenuItem
    Public WithEvents MPD2STPROHelp As System.Windows.Forms.MenuItem
    Public WithEvents MAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MRenew As System.Windows.Forms.MenuItem

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(_MainForm))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MInterface = New System.Windows.Forms.MenuItem
        Me.MPD2STPRO = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MClose = New System.Windows.Forms.MenuItem
        Me.MOptions = New System.Windows.Forms.MenuItem
        Me.MUnits = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MDefaultMat = New System.Windows.Forms.MenuItem
        Me.MHelp = New System.Windows.Forms.MenuItem
        Me.MRenew = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MPD2STPROHelp = New System.Windows.Forms.MenuItem
        Me.MAbout = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MInterface, Me.MOptions, Me.MHelp})
        '
        'MInterface
        '
        Me.MInterface.Index = 0
        Me.MInterface.MdiList = True
        Me.MInterface.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MPD2STPRO, Me.MenuItem5, Me.MClose})
        Me.MInterface.Text = "&Translator"
        '
        'MPD2STPRO
        '
        Me.MPD2STPRO.Index = 0
        Me.MPD2STPRO.MdiList = True
        Me.MPD2STPRO.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.MPD2STPRO.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.MPD2STPRO.Text = "&PD2STPRO"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'MClose
        '
        Me.MClose.Index = 2
        Me.MClose.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.MClose.Text = "E&xit"
        '
        'MOptions
        '
        Me.MOptions.Index = 1
        Me.MOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MUnits, Me.MenuItem1, Me.MDefaultMat})
        Me.MOptions.Text = "&Options"
        '
        'MUnits
        '
        Me.MUnits.Index = 0
        Me.MUnits.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.MUnits.Text = "Units"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'MDefaultMat
        '
        Me.MDefaultMat.Index = 2
        Me.MDefaultMat.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.MDefaultMat.Text = "Default Material"
        '
        'MHelp
        '
        Me.MHelp.Index = 2
        Me.MHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MRenew, Me.MenuItem8, Me.MPD2STPROHelp, Me.MAbout})
        Me.MHelp.Text = "&Help"
        '
        'MRenew
        '
        Me.MRenew.Index = 0
        Me.MRenew.Text = "Renew / Repair Activation key"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "-"
        '
        'MPD2STPROHelp
        '
        Me.MPD2STPROHelp.Index = 2
        Me.MPD2STPROHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MPD2STPROHelp.Text = "&PD2STPRO Help"
        '
        'MAbout
        '
        Me.MAbout.Index = 3
        Me.MAbout.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.MAbout.Text = "&About"
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 248)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(520, 25)
        Me.StatusBar1.TabIndex = 1
        '
        '_MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(520, 273)
        Me.Controls.Add(Me.StatusBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "_MainForm"
        Me.Text = "Plant Design-to-STAAD.Pro Interface"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
