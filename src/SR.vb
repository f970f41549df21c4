Namespace TorvaVo

    ''' <summary>
    ''' The texts of the print setting dialog, read from the strings resource for the culture
    ''' that Resources is set to.
    ''' </summary>
    Friend NotInheritable Class SR

        ''' <summary>
        ''' Private, so the texts are reached only through the shared accessors.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Asks Resources for the manager and the culture on every call, so a culture change
        ''' applies to the next text read; ResourceManager.GetString gives Nothing for a name the
        ''' resource does not hold.
        ''' </summary>
        Private Shared Function GetText(ByVal name As String) As String
            Return Resources.GetResourceManager().GetString(name, Resources.GetCulture())
        End Function 'GetText

        ''' <summary>
        ''' Each accessor passes its own name as the key, so renaming one without renaming the
        ''' resource entry leaves its text unfound.
        ''' </summary>
        Public Shared Function Common_One() As String
            Return GetText("Common_One")
        End Function 'Common_One

        ''' <summary>
        ''' PrintDialogTests finds the range warning's window by this text as its caption.
        ''' </summary>
        Public Shared Function Common_WarningTitle() As String
            Return GetText("Common_WarningTitle")
        End Function 'Common_WarningTitle

        Public Shared Function PrintSettingDialog_CheckTheRangeOfPage() As String
            Return GetText("PrintSettingDialog_CheckTheRangeOfPage")
        End Function 'PrintSettingDialog_CheckTheRangeOfPage

        ''' <summary>
        ''' PrintDialogTests expects this text in the dialog's status label for the default printer
        ''' when it has no job.
        ''' </summary>
        Public Shared Function PrintSettingDialog_Ready() As String
            Return GetText("PrintSettingDialog_Ready")
        End Function 'PrintSettingDialog_Ready

        ''' <summary>
        ''' From here on, each accessor returns the text for one printer status; PrintDialogTests
        ''' checks only Ready and Printing.
        ''' </summary>
        Public Shared Function PrintSettingDialog_Paused() As String
            Return GetText("PrintSettingDialog_Paused")
        End Function 'PrintSettingDialog_Paused

        Public Shared Function PrintSettingDialog_Error() As String
            Return GetText("PrintSettingDialog_Error")
        End Function 'PrintSettingDialog_Error

        Public Shared Function PrintSettingDialog_PendingDeletion() As String
            Return GetText("PrintSettingDialog_PendingDeletion")
        End Function 'PrintSettingDialog_PendingDeletion

        Public Shared Function PrintSettingDialog_PaperJam() As String
            Return GetText("PrintSettingDialog_PaperJam")
        End Function 'PrintSettingDialog_PaperJam

        Public Shared Function PrintSettingDialog_PaperOut() As String
            Return GetText("PrintSettingDialog_PaperOut")
        End Function 'PrintSettingDialog_PaperOut

        Public Shared Function PrintSettingDialog_ManualFeed() As String
            Return GetText("PrintSettingDialog_ManualFeed")
        End Function 'PrintSettingDialog_ManualFeed

        Public Shared Function PrintSettingDialog_PaperProblem() As String
            Return GetText("PrintSettingDialog_PaperProblem")
        End Function 'PrintSettingDialog_PaperProblem

        Public Shared Function PrintSettingDialog_IOActive() As String
            Return GetText("PrintSettingDialog_IOActive")
        End Function 'PrintSettingDialog_IOActive

        Public Shared Function PrintSettingDialog_Busy() As String
            Return GetText("PrintSettingDialog_Busy")
        End Function 'PrintSettingDialog_Busy

        ''' <summary>
        ''' PrintDialogTests expects this text in the status label while the selected printer has a
        ''' job in progress.
        ''' </summary>
        Public Shared Function PrintSettingDialog_Printing() As String
            Return GetText("PrintSettingDialog_Printing")
        End Function 'PrintSettingDialog_Printing

        Public Shared Function PrintSettingDialog_Initializing() As String
            Return GetText("PrintSettingDialog_Initializing")
        End Function 'PrintSettingDialog_Initializing

        Public Shared Function PrintSettingDialog_WarmingUp() As String
            Return GetText("PrintSettingDialog_WarmingUp")
        End Function 'PrintSettingDialog_WarmingUp

        Public Shared Function PrintSettingDialog_TonerLow() As String
            Return GetText("PrintSettingDialog_TonerLow")
        End Function 'PrintSettingDialog_TonerLow

        Public Shared Function PrintSettingDialog_NoToner() As String
            Return GetText("PrintSettingDialog_NoToner")
        End Function 'PrintSettingDialog_NoToner

        Public Shared Function PrintSettingDialog_PageReady() As String
            Return GetText("PrintSettingDialog_PageReady")
        End Function 'PrintSettingDialog_PageReady

        Public Shared Function PrintSettingDialog_PageBusy() As String
            Return GetText("PrintSettingDialog_PageBusy")
        End Function 'PrintSettingDialog_PageBusy

        Public Shared Function PrintSettingDialog_PageProblem() As String
            Return GetText("PrintSettingDialog_PageProblem")
        End Function 'PrintSettingDialog_PageProblem

        Public Shared Function PrintSettingDialog_PageOutOfMemory() As String
            Return GetText("PrintSettingDialog_PageOutOfMemory")
        End Function 'PrintSettingDialog_PageOutOfMemory

        Public Shared Function PrintSettingDialog_DoorOpen() As String
            Return GetText("PrintSettingDialog_DoorOpen")
        End Function 'PrintSettingDialog_DoorOpen

        Public Shared Function PrintSettingDialog_Unknown() As String
            Return GetText("PrintSettingDialog_Unknown")
        End Function 'PrintSettingDialog_Unknown

        Public Shared Function PrintSettingDialog_PrinterOffLine() As String
            Return GetText("PrintSettingDialog_PrinterOffLine")
        End Function 'PrintSettingDialog_PrinterOffLine

        Public Shared Function PrintSettingDialog_PagePunt() As String
            Return GetText("PrintSettingDialog_PagePunt")
        End Function 'PrintSettingDialog_PagePunt

        Public Shared Function PrintSettingDialog_NoPaper() As String
            Return GetText("PrintSettingDialog_NoPaper")
        End Function 'PrintSettingDialog_NoPaper

        ''' <summary>
        ''' The final status text, read like the others through GetText with its own name as the
        ''' key.
        ''' </summary>
        Public Shared Function PrintSettingDialog_ServerRedirectPending() As String
            Return GetText("PrintSettingDialog_ServerRedirectPending")
        End Function 'PrintSettingDialog_ServerRedirectPending

    End Class 'SR

End Namespace
