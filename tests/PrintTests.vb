''' <summary>
''' Prints through the preview's Print button and records which page numbers MainForm's handler is
''' asked to draw. PrintFromToolbar registers a callback that makes the dialog's choices and presses
''' OK or Cancel. It then clicks Print, which returns only once printing has finished or been
''' declined. Like the dialog tests, each test starts and ends without the INI file.
''' </summary>
Public Class PrintTests
    Inherits IniCleanup

    ' Prints from the preview's toolbar; chooses in the print setting dialog, then presses the button.
    Private Shared Function PrintFromToolbar(ByVal choose As Action(Of PrintDialogForm), ByVal button As String) As List(Of Integer)
        Dim printed As New List(Of Integer)
        Using form As New MainForm()
            Dim preview As PrintPreviewControl = GetPreview(form)
            ' Paints of the preview that are still pending are done before printing starts.
            Application.DoEvents()
            ' Added only after DoEvents, so a preview repaint cannot record a page that was never
            ' printed.
            AddHandler preview.PrintPreviewToPrinter, Sub(sender, e) printed.Add(e.GetPageNumber())
            WhenShown(Function(shown) TypeOf shown Is PrintDialogForm,
                      Sub(dialog)
                          choose(DirectCast(dialog, PrintDialogForm))
                          Find(Of Button)(dialog, button).PerformClick()
                      End Sub)
            preview.buttonPrint.PerformClick()
        End Using
        Return printed
    End Function

    <Fact>
    Public Sub PrintingPagesTwoToThreeRaisesThosePagesOnly()
        ' document_PrintPage raises page 2 with more pages to come, since 2 < 3, then page 3;
        ' printPage becomes 4 and HasMorePages ends the job.
        Dim printed As List(Of Integer) = PrintFromToolbar(
            Sub(dialog)
                Find(Of TextBox)(dialog, "textFromPage").Text = "2"
                Find(Of TextBox)(dialog, "textToPage").Text = "3"
                Find(Of RadioButton)(dialog, "radioSomePages").Checked = True
            End Sub, "buttonOK")
        Assert.Equal({2, 3}, printed)
    End Sub

    <Fact>
    Public Sub ClosingTheDialogPrintsNothing()
        Assert.Empty(PrintFromToolbar(Sub(dialog)
                                      End Sub, "buttonCancel"))
    End Sub

    <Fact>
    Public Sub PrintToFileWritesTheFileNamed()
        Dim fileName As String = IO.Path.Combine(IO.Path.GetTempPath(), "print-preview-test.ps")
        ' Deleted first so that a file left by an earlier run cannot pass the check. The save
        ' dialog opens within the same Print click, after the print dialog closes, so its callback
        ' is registered before PrintFromToolbar runs.
        IO.File.Delete(fileName)
        ' The save dialog: the file name is typed into its name box, then Save.
        WhenShown(Function(shown) TypeOf shown.AcceptButton Is Button AndAlso DirectCast(shown.AcceptButton, Button).Text = "Save",
                  Sub(saveDialog)
                      saveDialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                      saveDialog.AcceptButton.PerformClick()
                  End Sub)
        Dim printed As List(Of Integer) = PrintFromToolbar(
            Sub(dialog) Find(Of CheckBox)(dialog, "checkPrintToFile").Checked = True, "buttonOK")
        ' With no range chosen, pages 1 to 3 all print, and the file begins with the PostScript
        ' header.
        Assert.Equal({1, 2, 3}, printed)
        Assert.StartsWith("%!PS", IO.File.ReadAllText(fileName))
    End Sub

End Class
