Imports System.Drawing.Printing

''' <summary>
''' Preview of a document whose pages are drawn by the PrintPreviewToPrinter event, with a toolbar
''' to print, page through and zoom it. The same event draws each page for the printer.
''' </summary>
Public Class PrintPreviewControl
    Inherits UserControl

    ''' <summary>
    ''' Raised for every page that is previewed or printed; the handler draws the page on an A4
    ''' sheet in millimetres.
    ''' </summary>
    Public Event PrintPreviewToPrinter(ByVal sender As Object, ByVal e As PrintPageEventArgs)

    ' A4 sheet in millimetres
    Private Const PageWidth As Single = 210.0F
    Private Const PageHeight As Single = 297.0F
    Private Const PageMargin As Integer = 10
    Private Const ZoomStep As Single = 0.25F

    ' Internal variables
    Private pageCount As Integer = 1
    Friend currentPage As Integer = 1
    Friend zoom As Single = 1.0F
    Private containerFormTitle As String
    Private settings As New PrinterSettings()
    ' The page that the print document prints next, and the last one it prints.
    Private printPage As Integer
    Private printLastPage As Integer

    Friend WithEvents buttonPrint As ToolStripButton
    Friend WithEvents buttonPrevious As ToolStripButton
    Friend WithEvents buttonNext As ToolStripButton
    Friend WithEvents buttonZoomIn As ToolStripButton
    Friend WithEvents buttonZoomOut As ToolStripButton
    Friend labelPage As ToolStripLabel
    Friend toolbar As ToolStrip
    Private panelView As Panel
    Friend WithEvents panelPage As Panel

    ' Constructor
    Public Sub New()
        InitializeComponent()
        ShowPage(1)
    End Sub 'New

#Region " InitializeComponent() "
    ''' <summary>
    ''' Toolbar at the top; below it a scrolled view holding the white page.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.buttonPrint = New ToolStripButton("Print")
        Me.buttonPrevious = New ToolStripButton("< Previous")
        Me.labelPage = New ToolStripLabel()
        Me.buttonNext = New ToolStripButton("Next >")
        Me.buttonZoomIn = New ToolStripButton("Zoom in")
        Me.buttonZoomOut = New ToolStripButton("Zoom out")
        Me.toolbar = New ToolStrip()
        Me.panelView = New Panel()
        Me.panelPage = New Panel()

        Me.toolbar.Items.AddRange(New ToolStripItem() {Me.buttonPrint, New ToolStripSeparator(), Me.buttonPrevious, Me.labelPage, Me.buttonNext, New ToolStripSeparator(), Me.buttonZoomIn, Me.buttonZoomOut})
        Me.panelPage.BackColor = Color.White
        Me.panelPage.Location = New Point(PageMargin, PageMargin)
        Me.panelView.AutoScroll = True
        Me.panelView.AutoScrollMargin = New Size(PageMargin, PageMargin)
        Me.panelView.BackColor = SystemColors.AppWorkspace
        Me.panelView.Dock = DockStyle.Fill
        Me.panelView.Controls.Add(Me.panelPage)
        Me.Controls.Add(Me.panelView)
        Me.Controls.Add(Me.toolbar)
    End Sub
#End Region

#Region " Settings "
    ''' <summary>
    ''' Title that the form holding the control shows.
    ''' </summary>
    Public Sub SetContainerFormTitle(ByVal title As String)
        containerFormTitle = title
        If Not FindForm() Is Nothing Then
            FindForm().Text = title
        End If
    End Sub 'SetContainerFormTitle

    ''' <summary>
    ''' Shows or hides the toolbar.
    ''' </summary>
    Public Sub SetToolbarVisible(ByVal visible As Boolean)
        toolbar.Visible = visible
    End Sub 'SetToolbarVisible

    ''' <summary>
    ''' The document's pages are 1 to count; the preview shows page 1.
    ''' </summary>
    Public Sub SetPageNumberAuto(ByVal count As Integer)
        pageCount = count
        ShowPage(1)
    End Sub 'SetPageNumberAuto

    ''' <summary>
    ''' Zoom of the preview; 1.0 is actual size on the screen.
    ''' </summary>
    Public Sub SetZoom(ByVal value As Single)
        zoom = value
        Using g As Graphics = panelPage.CreateGraphics()
            panelPage.Size = New Size(CInt(PageWidth / 25.4F * g.DpiX * zoom), CInt(PageHeight / 25.4F * g.DpiY * zoom))
        End Using
        panelPage.Invalidate()
    End Sub 'SetZoom

    ''' <summary>
    ''' The holding form is known only once it shows the control, after its own title is set.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        If Not containerFormTitle Is Nothing Then
            SetContainerFormTitle(containerFormTitle)
        End If
    End Sub 'OnLoad
#End Region

#Region " Preview "
    ''' <summary>
    ''' Shows the given page, kept within the document.
    ''' </summary>
    Private Sub ShowPage(ByVal pageNumber As Integer)
        currentPage = Math.Max(1, Math.Min(pageNumber, pageCount))
        labelPage.Text = currentPage.ToString() & " / " & pageCount.ToString()
        buttonPrevious.Enabled = currentPage > 1
        buttonNext.Enabled = currentPage < pageCount
        panelPage.Invalidate()
    End Sub 'ShowPage

    Private Sub panelPage_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles panelPage.Paint
        ' A scale transform rather than PageScale, which libgdiplus ignores.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.Graphics.ScaleTransform(zoom, zoom)
        RaiseEvent PrintPreviewToPrinter(Me, New PrintPageEventArgs(e.Graphics, currentPage < pageCount, currentPage))
    End Sub 'panelPage_Paint

    Private Sub buttonPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonPrevious.Click
        ShowPage(currentPage - 1)
    End Sub

    Private Sub buttonNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonNext.Click
        ShowPage(currentPage + 1)
    End Sub

    Private Sub buttonZoomIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonZoomIn.Click
        SetZoom(zoom + ZoomStep)
    End Sub

    Private Sub buttonZoomOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonZoomOut.Click
        SetZoom(Math.Max(ZoomStep, zoom - ZoomStep))
    End Sub
#End Region

#Region " Print "
    ''' <summary>
    ''' Print: the print setting dialog chooses the printer, pages and copies; Close prints nothing.
    ''' </summary>
    Private Sub buttonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonPrint.Click
        Using dialog As New PrintDialogForm(settings, pageCount, currentPage)
            If dialog.ShowDialog(FindForm()) <> DialogResult.OK Then
                Return
            End If
        End Using

        If settings.PrintRange = PrintRange.AllPages Then
            printPage = 1
            printLastPage = pageCount
        Else
            printPage = settings.FromPage
            printLastPage = settings.ToPage
        End If

        ' Nothing else asks for the name of the file to print to.
        If settings.PrintToFile Then
            Using fileDialog As New SaveFileDialog()
                If fileDialog.ShowDialog(FindForm()) <> DialogResult.OK Then
                    Return
                End If
                settings.PrintFileName = fileDialog.FileName
            End Using
        End If

        Using document As New PrintDocument()
            document.PrinterSettings = settings
            AddHandler document.PrintPage, AddressOf document_PrintPage
            document.Print()
        End Using
    End Sub 'buttonPrint_Click

    Private Sub document_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        RaiseEvent PrintPreviewToPrinter(Me, New PrintPageEventArgs(e.Graphics, printPage < printLastPage, printPage))
        printPage += 1
        e.HasMorePages = printPage <= printLastPage
    End Sub 'document_PrintPage
#End Region

End Class
