<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user would. A modal window blocks the test that opens it,
''' so what is done in it runs from a timer once it shows.
''' </summary>
Friend Module Ui

    Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New Timer()
        timer.Interval = 100
        AddHandler timer.Tick,
            Sub()
                For Each shown As Form In Application.OpenForms
                    If shown.Visible AndAlso match(shown) Then
                        timer.Stop()
                        action(shown)
                        Return
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    Function GetPreview(ByVal form As MainForm) As PrintPreviewControl
        Return form.Controls.OfType(Of PrintPreviewControl)().Single()
    End Function

    Function MenuItem(ByVal form As MainForm, ByVal menu As Integer, ByVal item As Integer) As ToolStripItem
        Return DirectCast(form.MainMenuStrip.Items(menu), ToolStripMenuItem).DropDownItems(item)
    End Function

End Module
