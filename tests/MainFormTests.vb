''' <summary>
''' Checks MainForm's preview: its state at start, the pages drawn by MainForm's
''' PrintPreviewToPrinter handler, the paging limits, zoom, and File &gt; Exit. Render paints
''' panelPage into a bitmap, which raises the event for the current page. HasInk then samples that
''' bitmap at positions given in millimetres on the A4 sheet.
''' </summary>
Public Class MainFormTests

    ' Whether the page drawn into the bitmap has ink near the point given in millimetres.
    Private Shared Function HasInk(ByVal page As Bitmap, ByVal xMm As Single, ByVal yMm As Single) As Boolean
        ' Millimetres map to pixels by their share of the 210 by 297 mm sheet, whatever the zoom
        ' or DPI; with a 794-pixel panel, 105 mm gives x = 397.
        Dim x As Integer = CInt(xMm / 210 * page.Width)
        Dim y As Integer = CInt(yMm / 297 * page.Height)
        For dx As Integer = -2 To 2
            For dy As Integer = -2 To 2
                ' A 5 by 5 block counts as inked if any pixel's red channel is below 200, so a
                ' thin line a pixel or two off the point is still found.
                If page.GetPixel(x + dx, y + dy).R < 200 Then Return True
            Next
        Next
        Return False
    End Function

    Private Shared Function Render(ByVal preview As PrintPreviewControl) As Bitmap
        Dim page As New Bitmap(preview.panelPage.Width, preview.panelPage.Height)
        ' DrawToBitmap raises the panel's Paint, so each Render raises PrintPreviewToPrinter once,
        ' for the current page.
        preview.panelPage.DrawToBitmap(page, New Rectangle(Point.Empty, page.Size))
        Return page
    End Function

    <Fact>
    Public Sub StartShowsMenusAndPreviewOnPageOneOfThree()
        Using form As New MainForm()
            form.Show()
            Application.DoEvents()
            Dim preview As PrintPreviewControl = GetPreview(form)
            Assert.Equal("Print Preview", form.Text)
            Assert.Equal({"&File", "&Help"}, form.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
            Assert.Equal(DockStyle.Fill, preview.Dock)
            Assert.True(preview.toolbar.Visible)
            Assert.Equal("1 / 3", preview.labelPage.Text)
            Assert.Equal(1.0F, preview.zoom)
        End Using
    End Sub

    <Fact>
    Public Sub PreviewDrawsEachPageThroughMainFormsHandler()
        Using form As New MainForm()
            Dim preview As PrintPreviewControl = GetPreview(form)
            Dim raised As New List(Of Integer)
            ' The form is never shown, so only the two renders below raise the event: page 1, then
            ' page 2.
            AddHandler preview.PrintPreviewToPrinter, Sub(sender, e) raised.Add(e.GetPageNumber())

            ' Page 1: the card's frame, from 20 to 190 mm across, starts 60 mm down.
            Dim page As Bitmap = Render(preview)
            Assert.True(HasInk(page, 105, 60))
            Assert.False(HasInk(page, 80, 140))

            ' Page 2: the answer box starts 140 mm down.
            preview.buttonNext.PerformClick()
            page = Render(preview)
            Assert.False(HasInk(page, 105, 60))
            Assert.True(HasInk(page, 80, 140))
            Assert.Equal({1, 2}, raised)
        End Using
    End Sub

    <Fact>
    Public Sub PagingStopsAtTheFirstAndLastPage()
        Using form As New MainForm()
            Dim preview As PrintPreviewControl = GetPreview(form)
            ' ShowPage clamps page 0 up to 1, so Previous on the first page leaves it there.
            preview.buttonPrevious.PerformClick()
            Assert.Equal("1 / 3", preview.labelPage.Text)
            For i As Integer = 1 To 3
                preview.buttonNext.PerformClick()
            Next
            Assert.Equal("3 / 3", preview.labelPage.Text)
            Assert.False(preview.buttonNext.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ZoomScalesThePage()
        Using form As New MainForm()
            Dim preview As PrintPreviewControl = GetPreview(form)
            Dim actualSize As Integer = preview.panelPage.Width
            preview.buttonZoomIn.PerformClick()
            ' Precision 0 compares whole numbers, because the width is rounded from the zoomed
            ' millimetre size rather than scaled from the already rounded width.
            Assert.Equal(actualSize * 1.25, preview.panelPage.Width, 0)
            preview.SetZoom(0.5F)
            Assert.Equal(actualSize * 0.5, preview.panelPage.Width, 0)
            ' Zooming out stops at the smallest step.
            preview.buttonZoomOut.PerformClick()
            ' From 0.5 the first click gives 0.25, and Math.Max in the handler holds the second at
            ' 0.25.
            preview.buttonZoomOut.PerformClick()
            Assert.Equal(0.25F, preview.zoom)
        End Using
    End Sub

    <Fact>
    Public Sub FileExitClosesTheProgram()
        ' No Using block: Exit is expected to close and dispose the shown form itself.
        Dim form As New MainForm()
        form.Show()
        MenuItem(form, 0, 0).PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

End Class
