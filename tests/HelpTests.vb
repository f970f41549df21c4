''' <summary>
''' Drives the Help menu of MainForm through the items at index 0 to 2 of its second menu. Before
''' each click, a test registers with WhenShown a callback for the window it expects. That callback
''' presses OK or closes the window, so the menu click can return. The About test copies the
''' caption, message and link out of the dialog inside the callback and asserts them after the form
''' is disposed. The Readme test depends on the test host's folder having no Readme.txt. The web
''' link test passes as long as clicking raises no exception.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub AboutShowsTheProductTitleMessageAndUrl()
        Dim title As String = Nothing, message As String = Nothing, url As String = Nothing
        Using form As New MainForm()
            WhenShown(Function(shown) TypeOf shown Is AboutDialog,
                      Sub(shown)
                          Dim about As AboutDialog = DirectCast(shown, AboutDialog)
                          title = about.Text
                          message = about.labelMessage.Text
                          url = about.linkUrl.Text
                          about.buttonOK.PerformClick()
                      End Sub)
            MenuItem(form, 1, 2).PerformClick()
        End Using
        Assert.Equal("Print Preview", title)
        Assert.StartsWith("Company: http://www.contoso.com" & vbNewLine & "Author: Contoso Tools" & vbNewLine & vbNewLine & "Programmers at Contoso Tools", message)
        Assert.EndsWith(vbNewLine & "Copyright (c) Contoso Tools", message)
        Assert.Equal("http://www.codeproject.com/KB/printing/PrintPreview.aspx", url)
    End Sub

    <Fact>
    Public Sub ReadmeMissingBesideTheProgramShowsFilesError()
        ' Under the test host the program's folder is the host's, which holds no Readme.txt.
        Assert.False(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "Readme.txt")))
        Dim caption As String = Nothing
        Using form As New MainForm()
            WhenShown(Function(shown) shown.Text = "Files Error",
                      Sub(box)
                          caption = box.Text
                          box.Close()
                      End Sub)
            MenuItem(form, 1, 0).PerformClick()
        End Using
        Assert.Equal("Files Error", caption)
    End Sub

    <Fact>
    Public Sub WebLinkIgnoresABrowserThatFailsToStart()
        Using form As New MainForm()
            MenuItem(form, 1, 1).PerformClick()
        End Using
    End Sub

End Class
