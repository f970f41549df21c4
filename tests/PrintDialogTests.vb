''' <summary>
''' Exercises PrintDialogForm on its own against the machine's printers, which the assertions expect
''' to be Draft and the default PDF queue. IniCleanup removes the INI file around each test, so the
''' first dialog of a test never restores a printer saved by another test. OpenDialog registers its
''' callback before ShowDialog, which returns only after the callback presses a button. Values are
''' copied out inside the callback and asserted once the dialog has closed.
''' </summary>
Public Class PrintDialogTests
    Inherits IniCleanup

    ' Opens the dialog for a three-page document on page 2; use ends by pressing a button.
    Private Shared Sub OpenDialog(ByVal settings As PrinterSettings, ByVal use As Action(Of PrintDialogForm))
        WhenShown(Function(shown) TypeOf shown Is PrintDialogForm, Sub(dialog) use(DirectCast(dialog, PrintDialogForm)))
        Using dialog As New PrintDialogForm(settings, 3, 2)
            dialog.ShowDialog()
        End Using
    End Sub

    <Fact>
    Public Sub ListsThePrintersAndShowsTheDefaultsDetails()
        Dim printers As String() = Nothing, selected As String = Nothing, status As String = Nothing
        Dim driver As String = Nothing, port As String = Nothing, firstPage As String = Nothing
        OpenDialog(New PrinterSettings(),
            Sub(dialog)
                Dim names As ComboBox = Find(Of ComboBox)(dialog, "comboPrinterName")
                printers = names.Items.Cast(Of String)().ToArray()
                selected = names.Text
                status = Find(Of Label)(dialog, "labelStatus").Text
                driver = Find(Of Label)(dialog, "labelDriver").Text
                port = Find(Of Label)(dialog, "labelPort").Text
                ' The From box starts at 1, although OpenDialog opens the dialog on page 2.
                firstPage = Find(Of TextBox)(dialog, "textFromPage").Text
                Find(Of Button)(dialog, "buttonCancel").PerformClick()
            End Sub)
        Assert.Equal({"Draft", "PDF"}, printers)
        Assert.Equal("PDF", selected)
        Assert.Equal(TorvaVo.SR.PrintSettingDialog_Ready(), status)
        Assert.Contains("CUPS-PDF", driver)
        Assert.Equal("cups-pdf:/", port)
        Assert.Equal("1", firstPage)
    End Sub

    <Fact>
    Public Sub PrintingPrinterShowsItsStatus()
        ' A job whose printer cannot be reached keeps Draft printing until it is cancelled.
        RunShell("lpadmin -p Draft -v socket://localhost:9 && lp -d Draft -o raw /etc/hostname && until lpstat -p Draft | grep -q printing; do sleep 1; done")
        Dim status As String = Nothing
        Try
            OpenDialog(New PrinterSettings(),
                Sub(dialog)
                    ' Index 0 is Draft; its status is read after the selection changes.
                    Find(Of ComboBox)(dialog, "comboPrinterName").SelectedIndex = 0
                    status = Find(Of Label)(dialog, "labelStatus").Text
                    Find(Of Button)(dialog, "buttonCancel").PerformClick()
                End Sub)
        Finally
            ' Runs even if the dialog fails, cancelling the stuck job and pointing Draft back at
            ' its PDF device so later tests find it ready.
            RunShell("cancel -a Draft; lpadmin -p Draft -v cups-pdf:/")
        End Try
        Assert.Equal(TorvaVo.SR.PrintSettingDialog_Printing(), status)
    End Sub

    Private Shared Sub RunShell(ByVal command As String)
        ' The command is wrapped in double quotes for sh -c, so it must contain none itself;
        ' WaitForExit makes each shell step finish before the test goes on.
        Process.Start("sh", "-c """ + command + """").WaitForExit()
    End Sub

    <Fact>
    Public Sub GoodRangeWritesTheSettingsAndTheNextDialogRestoresThePrinter()
        Dim settings As New PrinterSettings()
        Dim collateEnabled As Boolean, collatePicture As Boolean
        OpenDialog(settings,
            Sub(dialog)
                Find(Of ComboBox)(dialog, "comboPrinterName").SelectedIndex = 0
                Find(Of RadioButton)(dialog, "radioSomePages").Checked = True
                Find(Of TextBox)(dialog, "textToPage").Text = "2"
                Find(Of NumericUpDown)(dialog, "numericCopies").Value = 2
                ' Read after Copies is set to 2, so this is Collate's state with more than one
                ' copy.
                collateEnabled = Find(Of CheckBox)(dialog, "checkCollate").Enabled
                Find(Of CheckBox)(dialog, "checkCollate").Checked = True
                collatePicture = Find(Of PictureBox)(dialog, "pictureCollated").Visible
                Find(Of Button)(dialog, "buttonOK").PerformClick()
            End Sub)
        Assert.Equal("Draft", settings.PrinterName)
        Assert.Equal(PrintRange.SomePages, settings.PrintRange)
        ' Only To was changed, so From keeps its initial 1: pages 1 to 2, two copies.
        Assert.Equal({1, 2, 2}, {settings.FromPage, settings.ToPage, CInt(settings.Copies)})
        Assert.True(settings.Collate AndAlso collateEnabled AndAlso collatePicture)

        Dim restored As String = Nothing
        ' A fresh PrinterSettings names the default printer, so Draft can appear here only if the
        ' first dialog's OK stored it.
        OpenDialog(New PrinterSettings(),
            Sub(dialog)
                restored = Find(Of ComboBox)(dialog, "comboPrinterName").Text
                Find(Of Button)(dialog, "buttonCancel").PerformClick()
            End Sub)
        Assert.Equal("Draft", restored)
    End Sub

    ''' <summary>
    ''' The cases break the range three ways: From above To, From below page 1, and From not a
    ''' number.
    ''' </summary>
    <Theory>
    <InlineData("3", "2")>
    <InlineData("0", "2")>
    <InlineData("x", "2")>
    Public Sub WrongRangeShowsTheWarningAndKeepsTheDialogOpen(ByVal fromPage As String, ByVal toPage As String)
        Dim settings As New PrinterSettings()
        Dim warning As String = Nothing, openAfterWarning As Boolean
        OpenDialog(settings,
            Sub(dialog)
                Find(Of TextBox)(dialog, "textFromPage").Text = fromPage
                Find(Of TextBox)(dialog, "textToPage").Text = toPage
                ' Registered inside the callback, because the warning opens while OK is being
                ' pressed.
                WhenShown(Function(shown) shown.Text = TorvaVo.SR.Common_WarningTitle(),
                          Sub(box)
                              warning = box.Text
                              box.Close()
                          End Sub)
                Find(Of Button)(dialog, "buttonOK").PerformClick()
                ' The dialog is still visible after the warning closes, so OK did not end it.
                openAfterWarning = dialog.Visible
                Find(Of Button)(dialog, "buttonCancel").PerformClick()
            End Sub)
        Assert.Equal("Warning", warning)
        Assert.True(openAfterWarning)
        ' A new PrinterSettings starts with FromPage 0, so 0 here shows that nothing was written
        ' back.
        Assert.Equal(0, settings.FromPage)
    End Sub

    <Fact>
    Public Sub PropertiesRunsThePrinterUserInterface()
        Dim failure As Exception = Nothing
        OpenDialog(New PrinterSettings(),
            Sub(dialog)
                ' Any exception from the properties window is kept rather than thrown, so Cancel
                ' is still pressed and ShowDialog returns before the assertion.
                Try
                    Find(Of Button)(dialog, "buttonProperty").PerformClick()
                Catch ex As Exception
                    failure = ex
                End Try
                Find(Of Button)(dialog, "buttonCancel").PerformClick()
            End Sub)
        Assert.Null(failure)
    End Sub

End Class
