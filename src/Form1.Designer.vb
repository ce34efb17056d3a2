<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents ModeText As System.Windows.Forms.TextBox
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents SampleText As System.Windows.Forms.TextBox
    Public WithEvents BitRateText As System.Windows.Forms.TextBox
    Public WithEvents ProtectionText As System.Windows.Forms.TextBox
    Public WithEvents LayerText As System.Windows.Forms.TextBox
    Public WithEvents IDText As System.Windows.Forms.TextBox
    Public WithEvents Line3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Multipes As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Line3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.ModeText = New System.Windows.Forms.TextBox
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.SampleText = New System.Windows.Forms.TextBox
        Me.BitRateText = New System.Windows.Forms.TextBox
        Me.ProtectionText = New System.Windows.Forms.TextBox
        Me.LayerText = New System.Windows.Forms.TextBox
        Me.IDText = New System.Windows.Forms.TextBox
        Me.Multipes = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertToExpectedFomatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddPESHeaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemovePESHeaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilenameBox = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.WindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer
        Me.MenuStrip1.SuspendLayout()
        CType(Me.WindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line3, Me.Line2})
        Me.ShapeContainer1.Size = New System.Drawing.Size(269, 300)
        Me.ShapeContainer1.TabIndex = 23
        Me.ShapeContainer1.TabStop = False
        '
        'Line3
        '
        Me.Line3.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line3.Name = "Line3"
        Me.Line3.X1 = 0
        Me.Line3.X2 = 264
        Me.Line3.Y1 = 0
        Me.Line3.Y2 = 0
        '
        'Line2
        '
        Me.Line2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = 0
        Me.Line2.X2 = 264
        Me.Line2.Y1 = 0
        Me.Line2.Y2 = 0
        '
        'Check1
        '
        Me.Check1.AutoCheck = False
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.Color.Red
        Me.Check1.Location = New System.Drawing.Point(112, 124)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(20, 19)
        Me.Check1.TabIndex = 15
        Me.Check1.UseVisualStyleBackColor = False
        '
        'ModeText
        '
        Me.ModeText.AcceptsReturn = True
        Me.ModeText.BackColor = System.Drawing.Color.White
        Me.ModeText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ModeText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ModeText.Location = New System.Drawing.Point(112, 268)
        Me.ModeText.MaxLength = 0
        Me.ModeText.Name = "ModeText"
        Me.ModeText.ReadOnly = True
        Me.ModeText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeText.Size = New System.Drawing.Size(145, 20)
        Me.ModeText.TabIndex = 13
        '
        'dlgOpen
        '
        Me.dlgOpen.Filter = "MPEG Files (*.mp*)|*.mp*|All files (*.*)|*.*"
        '
        'dlgSave
        '
        Me.dlgSave.Filter = "MPEG Files (*.mp*)|*.mp*|All files (*.*)|*.*"
        '
        'SampleText
        '
        Me.SampleText.AcceptsReturn = True
        Me.SampleText.BackColor = System.Drawing.SystemColors.Window
        Me.SampleText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SampleText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SampleText.Location = New System.Drawing.Point(112, 244)
        Me.SampleText.MaxLength = 0
        Me.SampleText.Name = "SampleText"
        Me.SampleText.ReadOnly = True
        Me.SampleText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SampleText.Size = New System.Drawing.Size(145, 20)
        Me.SampleText.TabIndex = 11
        '
        'BitRateText
        '
        Me.BitRateText.AcceptsReturn = True
        Me.BitRateText.BackColor = System.Drawing.SystemColors.Window
        Me.BitRateText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.BitRateText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BitRateText.Location = New System.Drawing.Point(112, 220)
        Me.BitRateText.MaxLength = 0
        Me.BitRateText.Name = "BitRateText"
        Me.BitRateText.ReadOnly = True
        Me.BitRateText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BitRateText.Size = New System.Drawing.Size(145, 20)
        Me.BitRateText.TabIndex = 10
        '
        'ProtectionText
        '
        Me.ProtectionText.AcceptsReturn = True
        Me.ProtectionText.BackColor = System.Drawing.SystemColors.Window
        Me.ProtectionText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ProtectionText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ProtectionText.Location = New System.Drawing.Point(112, 196)
        Me.ProtectionText.MaxLength = 0
        Me.ProtectionText.Name = "ProtectionText"
        Me.ProtectionText.ReadOnly = True
        Me.ProtectionText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProtectionText.Size = New System.Drawing.Size(145, 20)
        Me.ProtectionText.TabIndex = 9
        '
        'LayerText
        '
        Me.LayerText.AcceptsReturn = True
        Me.LayerText.BackColor = System.Drawing.SystemColors.Window
        Me.LayerText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LayerText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LayerText.Location = New System.Drawing.Point(112, 172)
        Me.LayerText.MaxLength = 0
        Me.LayerText.Name = "LayerText"
        Me.LayerText.ReadOnly = True
        Me.LayerText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LayerText.Size = New System.Drawing.Size(145, 20)
        Me.LayerText.TabIndex = 8
        '
        'IDText
        '
        Me.IDText.AcceptsReturn = True
        Me.IDText.BackColor = System.Drawing.SystemColors.Window
        Me.IDText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.IDText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IDText.Location = New System.Drawing.Point(112, 148)
        Me.IDText.MaxLength = 0
        Me.IDText.Name = "IDText"
        Me.IDText.ReadOnly = True
        Me.IDText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IDText.Size = New System.Drawing.Size(145, 20)
        Me.IDText.TabIndex = 7
        '
        'Multipes
        '
        Me.Multipes.BackColor = System.Drawing.Color.LightSalmon
        Me.Multipes.Cursor = System.Windows.Forms.Cursors.Default
        Me.Multipes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Multipes.Location = New System.Drawing.Point(127, 124)
        Me.Multipes.Name = "Multipes"
        Me.Multipes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Multipes.Size = New System.Drawing.Size(130, 19)
        Me.Multipes.TabIndex = 19
        Me.Multipes.Text = " Multiple PES headers!"
        Me.Multipes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Multipes.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 268)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(73, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Mode:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Sample rate:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Bit rate:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Protection:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Layer:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ID:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Has PES header?"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(269, 24)
        Me.MenuStrip1.TabIndex = 24
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertToExpectedFomatToolStripMenuItem, Me.AddPESHeaderToolStripMenuItem, Me.RemovePESHeaderToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'ConvertToExpectedFomatToolStripMenuItem
        '
        Me.ConvertToExpectedFomatToolStripMenuItem.Name = "ConvertToExpectedFomatToolStripMenuItem"
        Me.ConvertToExpectedFomatToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ConvertToExpectedFomatToolStripMenuItem.Text = "&Convert to default fomat"
        Me.ConvertToExpectedFomatToolStripMenuItem.Visible = False
        '
        'AddPESHeaderToolStripMenuItem
        '
        Me.AddPESHeaderToolStripMenuItem.Name = "AddPESHeaderToolStripMenuItem"
        Me.AddPESHeaderToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.AddPESHeaderToolStripMenuItem.Text = "&Add PES Header"
        '
        'RemovePESHeaderToolStripMenuItem
        '
        Me.RemovePESHeaderToolStripMenuItem.Name = "RemovePESHeaderToolStripMenuItem"
        Me.RemovePESHeaderToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RemovePESHeaderToolStripMenuItem.Text = "&Remove PES Header"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.AboutToolStripMenuItem.Text = "&About MPEG Analyser"
        '
        'FilenameBox
        '
        Me.FilenameBox.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.FilenameBox.Location = New System.Drawing.Point(19, 41)
        Me.FilenameBox.Name = "FilenameBox"
        Me.FilenameBox.ReadOnly = True
        Me.FilenameBox.Size = New System.Drawing.Size(238, 20)
        Me.FilenameBox.TabIndex = 25
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'WindowsMediaPlayer1
        '
        Me.WindowsMediaPlayer1.Enabled = True
        Me.WindowsMediaPlayer1.Location = New System.Drawing.Point(19, 67)
        Me.WindowsMediaPlayer1.Name = "WindowsMediaPlayer1"
        Me.WindowsMediaPlayer1.OcxState = CType(resources.GetObject("WindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WindowsMediaPlayer1.Size = New System.Drawing.Size(238, 45)
        Me.WindowsMediaPlayer1.TabIndex = 17
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(269, 300)
        Me.Controls.Add(Me.WindowsMediaPlayer1)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.ModeText)
        Me.Controls.Add(Me.SampleText)
        Me.Controls.Add(Me.BitRateText)
        Me.Controls.Add(Me.ProtectionText)
        Me.Controls.Add(Me.LayerText)
        Me.Controls.Add(Me.IDText)
        Me.Controls.Add(Me.Multipes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FilenameBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "MPEG Analyser"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.WindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilenameBox As System.Windows.Forms.TextBox
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddPESHeaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ConvertToExpectedFomatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemovePESHeaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents WindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
#End Region

End Class
