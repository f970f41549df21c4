Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Text

''' <summary>
''' Class for the print setting dialog.
''' </summary>
Public NotInheritable Class PrintDialogForm


    ''' <summary>
    ''' init_page_count fills the "to" box and is also the end page used for All pages.
    ''' </summary>
    Public Sub New(ByVal ps As PrinterSettings, ByVal init_page_count As Integer, ByVal init_current_page_no As Integer)
        'Required by Windows Form Designer
        InitializeComponent()

        settings = ps
        page_count = init_page_count
        current_page_no = init_current_page_no

        textFromPage.Text = TorvaVo.SR.Common_One()
        textToPage.Text = init_page_count.ToString()
    End Sub 'New

#Region "Helper classes"
    ''' <summary>
    ''' Structure to keep information about the printer.
    ''' </summary>
    Private Structure PrinterInfo
        ''' <summary>
        ''' The field order and types must match the native level 2 printer record read by
        ''' GetPrinter. Reordering, adding or retyping a field shifts every later field when
        ''' PtrToStructure reads the buffer.
        ''' </summary>
        Public ServerName As String
        Public PrinterName As String
        Public ShareName As String
        Public PortName As String
        Public DriverName As String
        Public Comment As String
        Public Location As String
        Public DevMode As IntPtr
        Public SeparatorFile As String
        Public PrintProcessor As String
        Public Datatype As String
        Public Parameters As String
        Public SecurityDescriptor As IntPtr
        Public Attributes As Integer
        Public Priority As Integer
        Public DefaultPriority As Integer
        Public StartTime As Integer
        Public UntilTime As Integer
        Public Status As Integer
        Public Jobs As Integer
        Public AveragePpm As Integer
    End Structure 'PrinterInfo

#End Region

#Region "Win32 API"

    <DllImport("winspool.drv", CharSet:=CharSet.Auto)> _
    Private Shared Function OpenPrinter(ByVal pPrinterName As String, ByRef phPrinter As IntPtr, ByVal pDefault As IntPtr) As Integer
    End Function
    'OpenPrinter

    <DllImport("winspool.drv")> _
    Private Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Integer
    End Function
    'ClosePrinter

    <DllImport("winspool.drv")> _
    Private Shared Function GetPrinter(ByVal hPrinter As IntPtr, ByVal dwLevel As Integer, ByVal pPrinter As IntPtr, ByVal dwBuf As Integer, ByRef dwNeeded As Integer) As Integer
    End Function
    'GetPrinter

    <DllImport("winspool.drv", CharSet:=CharSet.Auto)> _
    Private Shared Function GetDefaultPrinter(ByVal pref As System.Text.StringBuilder, ByRef size As Integer) As Integer
    End Function
    'GetDefaultPrinter

#End Region


    ''' <summary>
    ''' Gets the information of the specified printer.
    ''' </summary>
    ''' <param name="printerName">[in] Specifies the printer name.</param>
    ''' <returns>Found printer information.</returns>
    Private Function GetPrinterInfo(ByVal printerName As String) As PrinterInfo
        Dim info As PrinterInfo
        Dim hPrinter As IntPtr
        hPrinter = Nothing
        Dim pInfo As IntPtr = IntPtr.Zero
        Dim result As Integer = OpenPrinter(printerName, hPrinter, IntPtr.Zero)
        If result = 0 Then
            Throw New Win32Exception(Marshal.GetLastWin32Error())
        End If

        Try
            Dim bytesCopied As Integer
            Dim bytesNeeded As Integer = 0
            ' This call passes no buffer so that it only reports the required size in bytesNeeded.
            ' Its return value is ignored because it reports failure when given no buffer.
            GetPrinter(hPrinter, 2, IntPtr.Zero, 0, bytesNeeded)
            If bytesNeeded <= 0 Then
                Throw New Exception()
            End If

            ' The strings in the copied structure are read out of this buffer, so PtrToStructure
            ' must run before the Finally frees it. DevMode and SecurityDescriptor stay raw
            ' pointers into the buffer, and they must not be dereferenced once this function
            ' returns.
            pInfo = Marshal.AllocHGlobal(bytesNeeded)
            bytesCopied = 0
            result = GetPrinter(hPrinter, 2, pInfo, bytesNeeded, bytesCopied)
            If result = 0 Then
                Throw New Win32Exception(Marshal.GetLastWin32Error())
            End If

            info = CType(Marshal.PtrToStructure(pInfo, GetType(PrinterInfo)), PrinterInfo)
        Finally
            ClosePrinter(hPrinter)
            Marshal.FreeHGlobal(pInfo)
        End Try

        Return info
    End Function 'GetPrinterInfo

    ''' <summary>
    ''' Convert error code to printer status.
    ''' </summary>
    ''' <param name="paramDwStatus">[in] Specifies error code.</param>
    ''' <returns>Found printer status.</returns>
    Private Function GetStatusText(ByVal paramDwStatus As Integer) As String
        Dim statusText As String = String.Empty

        ' Only exact values are matched. A status with several bits set matches no case and shows
        ' an empty string.
        Select Case paramDwStatus
            Case 0
                statusText = TorvaVo.SR.PrintSettingDialog_Ready()
            Case &H1
                statusText = TorvaVo.SR.PrintSettingDialog_Paused()
            Case &H2
                statusText = TorvaVo.SR.PrintSettingDialog_Error()
            Case &H4
                statusText = TorvaVo.SR.PrintSettingDialog_PendingDeletion()
            Case &H8
                statusText = TorvaVo.SR.PrintSettingDialog_PaperJam()
            Case &H10
                statusText = TorvaVo.SR.PrintSettingDialog_PaperOut()
            Case &H20
                statusText = TorvaVo.SR.PrintSettingDialog_ManualFeed()
            Case &H40
                statusText = TorvaVo.SR.PrintSettingDialog_PaperProblem()
            Case &H80
                statusText = TorvaVo.SR.PrintSettingDialog_PrinterOffLine()
            Case &H100
                statusText = TorvaVo.SR.PrintSettingDialog_IOActive()
            Case &H200
                statusText = TorvaVo.SR.PrintSettingDialog_Busy()
            Case &H400
                statusText = TorvaVo.SR.PrintSettingDialog_Printing()
            Case &H800
                statusText = TorvaVo.SR.PrintSettingDialog_Initializing()
            Case &H1000
                statusText = TorvaVo.SR.PrintSettingDialog_WarmingUp()
            Case &H2000
                statusText = TorvaVo.SR.PrintSettingDialog_TonerLow()
            Case &H4000
                statusText = TorvaVo.SR.PrintSettingDialog_NoToner()
            Case &H8000
                statusText = TorvaVo.SR.PrintSettingDialog_PageReady()
            Case &H10000
                statusText = TorvaVo.SR.PrintSettingDialog_PageBusy()
            Case &H20000
                statusText = TorvaVo.SR.PrintSettingDialog_PageProblem()
            Case &H40000
                statusText = TorvaVo.SR.PrintSettingDialog_PageOutOfMemory()
            Case &H80000
                statusText = TorvaVo.SR.PrintSettingDialog_DoorOpen()
            Case &H100000
                statusText = TorvaVo.SR.PrintSettingDialog_Unknown()
            Case &H200000
                statusText = TorvaVo.SR.PrintSettingDialog_PrinterOffLine()
            Case &H400000
                statusText = TorvaVo.SR.PrintSettingDialog_PagePunt()
            Case &H800000
                statusText = TorvaVo.SR.PrintSettingDialog_NoPaper()
            Case &H1000000
                statusText = TorvaVo.SR.PrintSettingDialog_ServerRedirectPending()
        End Select

        Return statusText
    End Function 'GetStatusText

    ''' <summary>
    ''' Occurs when [Load] event of Form is called.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub PrintSettingDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not Owner Is Nothing Then
            Me.Icon = Owner.Icon
        End If

        ' Create Printer list.
        Dim installedPrinters As ArrayList = New ArrayList()
        Dim buffer As StringBuilder
        Dim size As Integer
        Dim defaultIndex As Integer = 0

        ' With no buffer, the first call only reports the size needed. If there is no default
        ' printer, the name stays empty and defaultIndex stays 0.
        size = 0
        'Get the required size of the buffer.
        GetDefaultPrinter(Nothing, size)

        'Allocate required size.
        buffer = New StringBuilder(size)

        'Get the default printer name.
        Call GetDefaultPrinter(buffer, size)
        Dim default_name As String = buffer.ToString()

        ' Sorting fixes the order of the list, and the saved ListBoxPrinterNameIndex refers to
        ' positions in this order.
        For Each printerName As String In PrinterSettings.InstalledPrinters
            installedPrinters.Add(printerName)
        Next printerName

        'Sort list
        installedPrinters.Sort()

        'Set this list object to combobox list.
        Dim counter As Integer
        Dim str As String

        For counter = 0 To installedPrinters.Count - 1
            str = installedPrinters(counter).ToString()
            comboPrinterName.Items.Add(str)
            ' The comparison is exact and case-sensitive, so the default printer is preselected
            ' only when its name matches exactly.
            If str = default_name Then
                defaultIndex = counter
            End If
        Next counter

        ' With no printers, only Close remains usable.
        If installedPrinters.Count = 0 Then
            buttonProperty.Enabled = False
            buttonOK.Enabled = False
        End If

        'Hide page number items.
        label7.Visible = False
        label8.Visible = False

        ' Show properties of the specified printer.
        Try
            ' A saved position in the sorted list is restored here, not a printer name. If
            ' printers are added or removed, the same index can select a different printer. A
            ' parse failure or an out-of-range index is swallowed and leaves nothing selected, so
            ' the info labels stay blank.
            comboPrinterName.SelectedIndex = _
                Integer.Parse(m_ini.ReadValue(Application.ProductName, "ListBoxPrinterNameIndex", defaultIndex.ToString()))
        Catch
        End Try
    End Sub 'PrintSettingDialog_Load

    ''' <summary>
    ''' Processes a dialog box Closing event.
    ''' </summary>
    ''' <param name="sender">[in] The source of the event.</param>
    ''' <param name="e">[in] A CancelEventArgs that contains the event data.</param>
    Private Sub PrintSettingDialog_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim sn_FromPage As Integer = 1
        Dim sn_ToPage As Integer = page_count
        Dim us_Copies As Short = 1
        Dim bl_wrongData As Boolean = False

        'If [Cancel] button is pressed, no checking is necessary.
        If Me.DialogResult = DialogResult.Cancel Then
            Return
        End If

        ' Collect all data.
        Try
            ' Non-numeric text makes Parse throw, which is reported as wrong data. MaxLength 5
            ' keeps the text within Integer range.
            sn_FromPage = Integer.Parse(textFromPage.Text)
            sn_ToPage = Integer.Parse(textToPage.Text)
            ' Fix truncates toward zero. The NumericUpDown range of 1 to 1000 fits in a Short, and
            ' any overflow would be caught as wrong data.
            us_Copies = Convert.ToInt16(Fix(numericCopies.Value))

            If sn_FromPage < 1 Then
                bl_wrongData = True
            End If
            If sn_ToPage < 1 Then
                bl_wrongData = True
            End If
            ' The checks require 1 <= from <= to. For example, from 3 and to 2 is rejected.
            ' Neither value is checked against the page count.
            If sn_ToPage < sn_FromPage Then
                bl_wrongData = True
            End If
            If us_Copies < 1 Then
                bl_wrongData = True
            End If
        Catch
            bl_wrongData = True
        End Try

        If bl_wrongData Then
            Dim message As String = TorvaVo.SR.PrintSettingDialog_CheckTheRangeOfPage()
            MessageBox.Show(message, TorvaVo.SR.Common_WarningTitle(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Setting Cancel keeps the dialog open. The Return that follows means settings is
            ' written only after every check passes.
            e.Cancel = True
            Return
        End If

        'Set data to PrinterSettings.
        settings.Collate = checkCollate.Checked
        settings.Copies = us_Copies
        settings.FromPage = sn_FromPage
        settings.ToPage = sn_ToPage
        settings.PrinterName = comboPrinterName.Text
        settings.PrintToFile = checkPrintToFile.Checked

        If radioAllPages.Checked Then
            settings.PrintRange = PrintRange.AllPages
        Else
            settings.PrintRange = PrintRange.SomePages
        End If

        ' Save last value.
        m_ini.WriteValue(Application.ProductName, "ListBoxPrinterNameIndex", comboPrinterName.SelectedIndex.ToString())
    End Sub 'PrintSettingDialog_Closing

    ''' <summary>
    ''' Occurs when the selected printer is changed.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub comboPrinterName_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboPrinterName.SelectedIndexChanged
        ' settings is the caller's own PrinterSettings object, so this change reaches the caller
        ' even if the dialog is later cancelled.
        settings.PrinterName = comboPrinterName.Text
        ' This repaints the combo box before the blocking spooler calls below.
        comboPrinterName.Update()

        Try
            ' Show properties of the specified printer.
            Dim dInfo As PrinterInfo = GetPrinterInfo(settings.PrinterName)

            labelStatus.Text = GetStatusText(dInfo.Status)
            labelDriver.Text = dInfo.DriverName
            labelPort.Text = dInfo.PortName
            labelComment.Text = dInfo.Comment
        Catch
            'Ignored.
            labelStatus.Text = String.Empty
            labelDriver.Text = String.Empty
            labelPort.Text = String.Empty
            labelComment.Text = String.Empty
        End Try
    End Sub 'comboPrinterName_SelectedIndexChanged

    ''' <summary>
    ''' Occurs when [Properties] button is pushed.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub buttonProperty_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonProperty.Click
        Cursor = Cursors.WaitCursor

        Dim start As ProcessStartInfo = New ProcessStartInfo()
        Dim systemPath As String = Environment.GetFolderPath(Environment.SpecialFolder.System)

        start.FileName = systemPath + "\rundll32.exe"
        start.Arguments = "printui.dll,PrintUIEntry /e /n" + QuoteArgument(settings.PrinterName)

        Try
            Using p As Process = New Process()
                p.StartInfo = start
                p.Start()
            End Using
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub 'buttonProperty_Click

    ''' <summary>
    ''' Encloses a value in double quotes for use as a command line argument.
    ''' </summary>
    ''' <param name="value">[in] Specifies the value.</param>
    ''' <returns>Quoted value.</returns>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        If value Is Nothing Then
            value = String.Empty
        End If

        ' Double quotes are stripped so that the name cannot end the quoted argument early. For
        ' example, My "X" Printer becomes "My X Printer", and Nothing becomes "".
        Return ControlChars.Quote & value.Replace(ControlChars.Quote, String.Empty) & ControlChars.Quote
    End Function 'QuoteArgument

    ''' <summary>
    ''' Occurs when the [All Page] selection button is pushed.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub radioAllPages_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioAllPages.CheckedChanged
        ' CheckedChanged also fires when the button is unchecked, so the text is only reset when
        ' it becomes checked.
        If radioAllPages.Checked Then                   ' All Page(s)
            textFromPage.Text = TorvaVo.SR.Common_One()
            textToPage.Text = page_count.ToString()
        End If
    End Sub 'radioAllPages_CheckedChanged

    ''' <summary>
    ''' Occurs when the page selection button is pushed.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub radioCurrentPage_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioCurrentPage.CheckedChanged
        If radioCurrentPage.Checked Then
            ' The current page fills both boxes, which gives a one-page range.
            textFromPage.Text = current_page_no.ToString()
            textToPage.Text = current_page_no.ToString()
        End If
    End Sub 'radioCurrentPage_CheckedChanged

    ''' <summary>
    ''' Occurs when the M textbox is focused.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub textFromPage_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textFromPage.TextChanged
        ' The Focused check means that only user typing selects the Pages radio button. Text set
        ' by the constructor or by the radio button handlers leaves the selection alone.
        If textFromPage.Focused Then
            radioSomePages.Checked = True
        End If
    End Sub 'textFromPage_TextChanged

    ''' <summary>
    ''' Occurs when the N textbox is focused.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub textToPage_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textToPage.TextChanged
        If textToPage.Focused Then
            radioSomePages.Checked = True
        End If
    End Sub 'textToPage_TextChanged


    ''' <summary>
    ''' Occurs when a value of the numeric up-down in the copy box has been changed.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub numericCopies_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numericCopies.ValueChanged
        ' Collate is only enabled when there is more than one copy.
        If numericCopies.Value > 1 Then
            checkCollate.Enabled = True
        Else
            checkCollate.Enabled = False
        End If
    End Sub 'numericCopies_ValueChanged

    ''' <summary>
    ''' Occurs when the check box for collating is changed.
    ''' </summary>
    ''' <param name="sender">[in] Specifies the source an object.</param>
    ''' <param name="e">[in] Specifies the event argument.</param>
    Private Sub checkCollate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkCollate.CheckedChanged
        ' Both pictures occupy the same location, so exactly one of them is visible at a time.
        If checkCollate.Checked Then
            pictureCollated.Visible = True
            pictureUncollated.Visible = False
        Else
            pictureCollated.Visible = False
            pictureUncollated.Visible = True
        End If
    End Sub 'checkCollate_CheckedChanged


    ''' <summary>
    ''' The constructor replaces this instance with the caller's object.
    ''' </summary>
    Private settings As PrinterSettings = New PrinterSettings()
    Private page_count As Integer
    Private current_page_no As Integer
    Private m_ini As IniFile = New IniFile()
End Class 'PrintDialogForm
