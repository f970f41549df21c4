Imports System.ComponentModel

Partial Public NotInheritable Class MainForm
    Inherits Form

    Private components As IContainer = Nothing
    '
    ' MainForm.Designer.vb
    '    Window and GUI definitions.
    '
    Private menuMain As MenuStrip
    Private menuFile As ToolStripMenuItem
    Private WithEvents menuFileExit As ToolStripMenuItem
    Private menuHelp As ToolStripMenuItem
    Private WithEvents menuHelpReadme As ToolStripMenuItem
    Private WithEvents menuHelpWebsite As ToolStripMenuItem
    Private WithEvents menuHelpAbout As ToolStripMenuItem

#Region " Dispose "
    ''' <summary>
    ''' Dispose used components.
    ''' </summary>
    ''' <param name="disposing"></param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region " InitializeComponent() "
    ''' <summary>
    ''' Initialize visual components.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New Container()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.menuMain = New MenuStrip()
        Me.menuFile = New ToolStripMenuItem()
        Me.menuFileExit = New ToolStripMenuItem()
        Me.menuHelp = New ToolStripMenuItem()
        Me.menuHelpReadme = New ToolStripMenuItem()
        Me.menuHelpWebsite = New ToolStripMenuItem()
        Me.menuHelpAbout = New ToolStripMenuItem()
        Me.awPrintPreview1 = New PrintPreviewControl()
        Me.menuMain.SuspendLayout()
        Me.SuspendLayout()
        ' 
        ' menuMain
        ' 
        Me.menuMain.Items.AddRange(New ToolStripItem() {Me.menuFile, Me.menuHelp})
        Me.menuMain.Location = New System.Drawing.Point(0, 0)
        Me.menuMain.Name = "menuStrip1"
        Me.menuMain.Size = New System.Drawing.Size(784, 26)
        Me.menuMain.TabIndex = 0
        Me.menuMain.Text = "menuStrip1"
        ' 
        ' menuFile
        ' 
        Me.menuFile.DropDownItems.AddRange(New ToolStripItem() {Me.menuFileExit})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(85, 22)
        Me.menuFile.Text = "&File"
        ' 
        ' menuFileExit
        ' 
        Me.menuFileExit.Name = "menuFileExit"
        Me.menuFileExit.Size = New System.Drawing.Size(118, 22)
        Me.menuFileExit.Text = "E&xit"
        ' 
        ' menuHelp
        ' 
        Me.menuHelp.DropDownItems.AddRange(New ToolStripItem() {Me.menuHelpReadme, Me.menuHelpWebsite, Me.menuHelpAbout})
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(75, 22)
        Me.menuHelp.Text = "&Help"
        ' 
        ' menuHelpReadme
        ' 
        Me.menuHelpReadme.Name = "menuHelpReadme"
        Me.menuHelpReadme.Size = New System.Drawing.Size(178, 22)
        Me.menuHelpReadme.Text = "&Readme"
        ' 
        ' menuHelpWebsite
        ' 
        Me.menuHelpWebsite.Name = "menuHelpWebsite"
        Me.menuHelpWebsite.Size = New System.Drawing.Size(178, 22)
        Me.menuHelpWebsite.Text = "CodeProject"
        ' 
        ' menuHelpAbout
        ' 
        Me.menuHelpAbout.Name = "menuHelpAbout"
        Me.menuHelpAbout.Size = New System.Drawing.Size(178, 22)
        Me.menuHelpAbout.Text = "&About..."
        ' 
        ' awPrintPreview1
        ' 
        Me.awPrintPreview1.Dock = DockStyle.Fill
        Me.awPrintPreview1.SetContainerFormTitle("Print Preview")
        Me.awPrintPreview1.SetToolbarVisible(True)
        Me.awPrintPreview1.Location = New System.Drawing.Point(0, 26)
        Me.awPrintPreview1.Name = "awPrintPreview1"
        Me.awPrintPreview1.SetPageNumberAuto(3)
        Me.awPrintPreview1.SetZoom(1.0F)
        Me.awPrintPreview1.Size = New System.Drawing.Size(784, 536)
        Me.awPrintPreview1.TabIndex = 1
        ' 
        ' MainForm
        ' 
        Me.AutoScaleMode = AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(784, 562)

        Me.Controls.Add(Me.awPrintPreview1)
        Me.Controls.Add(Me.menuMain)
        Me.Icon = DirectCast(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuMain
        Me.Name = "MainForm"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Print Preview Application (By Windows Forms)"
        Me.menuMain.ResumeLayout(False)
        Me.menuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region

    Private WithEvents awPrintPreview1 As PrintPreviewControl
End Class
