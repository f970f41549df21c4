' Handles the main window's menu commands and draws the pages for the awPrintPreview1 control. The
' Exit, Readme, website and About handlers each work on their own, with no shared state.
' PrintPageEventHandler runs each time PrintPreviewToPrinter is raised and gets a
' PrintPageEventArgs that carries the page's Graphics and number. It draws a page number on every
' page and fixed content for pages 1 to 3.
Imports System.IO

Partial Class MainForm

    ''' <summary>
    ''' Create the main window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Menu: Exit, Readme, and Help About "
    ''' <summary>
    ''' File > Exit.
    ''' </summary>
    Private Sub menuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuFileExit.Click
        ' Closing the main form ends Application.Run in Program.Main, which ends the application.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Help > Readme.
    ''' </summary>
    Private Sub menuHelpReadme_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuHelpReadme.Click
        Dim readmeName As String = Application.StartupPath & "\Readme.txt"
        ' The path comes from the startup folder, so the file is found only next to the
        ' executable, whatever the current directory is.
        If File.Exists(readmeName) Then
            System.Diagnostics.Process.Start(readmeName)
        Else
            Dim message As String = "'Readme.txt' does not exist: " & _
             "make sure that the 'Readme.txt' file" & _
             " or directory has not moved, been renamed,  " & _
             "or does not exist in the program folder Bin."

            MessageBox.Show(message, "Files Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Article: open an URL to codeproject website.
    ''' </summary>
    Private Sub menuHelpWebsite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuHelpWebsite.Click
        Try
            System.Diagnostics.Process.Start("http://www.codeproject.com/KB/printing/PrintPreview.aspx")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Help > About.
    ''' </summary>
    Private Sub menuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuHelpAbout.Click
        Dim dialog As AboutDialog
        Dim message As String = String.Empty
        message = message & "Company: " & ProductInfo.CompanyUrl
        message &= vbNewLine
        message = message & "Author: " & ProductInfo.CompanyAuthor
        message &= vbNewLine
        message &= vbNewLine
        message &= "Programmers at Contoso Tools - a Croatian software company -" & vbNewLine & _
         "have made this application as a complete and easy to use" & vbNewLine & _
         "sourcecode for professional programming  use."
        message &= vbNewLine
        message &= "The current version includes many test cases and sourcecode" & vbNewLine & _
         "for many possible problems that can occur. We at Contoso Tools" & vbNewLine & _
         "think that this application is a great oportunity for  " & vbNewLine & _
         "learning programming the right way  . . ."
        message &= vbNewLine
        message &= ProductInfo.CopyrightNotice

        ' The dialog gets its title, style, message and URL through setters before ShowDialog(Me)
        ' shows it with this form as owner.
        dialog = New AboutDialog()
        dialog.SetTitle(ProductInfo.ProductTitle)
        dialog.SetStyle(DialogStyle.CodeProjectPl)
        dialog.SetMessage(message)
        dialog.SetUrl("http://www.codeproject.com/KB/printing/PrintPreview.aspx")
        dialog.ShowDialog(Me)
    End Sub
#End Region

#Region " MenuEvents "

#Region " PrintPageEventHandler(sender, e) "
    ''' <summary>
    ''' Print page preview to printer.
    ''' Event handler called for every page to be printed.
    ''' 1> Print preview actions
    ''' 2> Printing directly from application.
    ''' </summary>
    Private Sub PrintPageEventHandler(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles awPrintPreview1.PrintPreviewToPrinter
        'In the event handler directives for future preview have to be applied.

        Dim bForeColor As New System.Drawing.SolidBrush(Color.Black)
        Dim p As Pen
        p = New Pen(Color.Black, 0.1)
        Dim p1 As Pen
        p1 = New Pen(Color.Black, 0.2)
        Dim p2 As Pen
        p2 = New Pen(Color.Black, 0.3)

        'set some string format to define the print layout
        Dim sfR As New System.Drawing.StringFormat
        Dim sfC As New System.Drawing.StringFormat
        Dim sfL As New System.Drawing.StringFormat

        ' assign the alignment to the string format
        sfR.Alignment = System.Drawing.StringAlignment.Near
        ' sfR aligns Near, so text starts at the rectangle's left edge in left-to-right text. sfC
        ' centers, and sfL aligns to the far edge.
        sfC.Alignment = System.Drawing.StringAlignment.Center
        sfL.Alignment = System.Drawing.StringAlignment.Far

        ' define a string format flag to allow to print
        ' on paper margins without clipping
        sfR.FormatFlags = StringFormatFlags.NoClip
        ' NoClip still draws text that overflows its layout rectangle rather than cutting it at
        ' the edges.
        sfC.FormatFlags = StringFormatFlags.NoClip
        sfL.FormatFlags = StringFormatFlags.NoClip

        Dim text As String = e.GetPageNumber().ToString()
        ' This is drawn before the Select, so every page gets its number centered in the band from
        ' x 20 to 190 at y 275.
        e.GetGraphics().DrawString(text, New Font("Arial", 10), bForeColor, New RectangleF(20, 275, 170, 10), sfC)

        ' Page numbers other than 1, 2 or 3 match no case and leave only the footer number.
        Select Case e.GetPageNumber()
            Case 1
                text = "Database Test Application"
                e.GetGraphics().DrawString(text, New Font("Lucida Sans Unicode", 18), bForeColor, New RectangleF(20, 20, 170, 15), sfC)

                text = "Database: Microsoft Access .MDB"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(20, 40, 170, 15), sfR)

                ' The border spans x 20–190 and y 60–180. Rules at y 90, 120 and 150 cut it into
                ' four 30-high rows, and the rule at x 60 splits a 40-wide label column from a
                ' 130-wide value column.
                e.GetGraphics().DrawRectangle(p2, 20, 60, 170, 120)
                e.GetGraphics().DrawLine(p, 20, 90, 190, 90)
                e.GetGraphics().DrawLine(p, 20, 120, 190, 120)
                e.GetGraphics().DrawLine(p, 20, 150, 190, 150)
                e.GetGraphics().DrawLine(p, 60, 60, 60, 180)

                text = "Name"
                ' Row text starts 5 below the row top, for example 62.5 + 2.5 = 65 for the row at
                ' 60. Labels are inset to x 24 and values to x 64, each 4 right of its column
                ' line.
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(24, 62.5F + 2.5F, 40, 10), sfR)

                text = "Accounting Manual"
                ' Value rectangles end at x 186, inside the border, and are 30 high, so a long
                ' value can wrap to a second line.
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(64, 62.5F + 2.5F, 122, 30), sfR)

                text = "Room"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(24, 92.5F + 2.5F, 40, 10), sfR)

                text = "113"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(64, 92.5F + 2.5F, 122, 30), sfR)

                text = "TEL"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(24, 122.5F + 2.5F, 40, 10), sfR)

                text = "(000)555 01 23"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(64, 122.5F + 2.5F, 122, 30), sfR)

                text = "FAX"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(24, 152.5F + 2.5F, 40, 10), sfR)

                text = "(000)555 01 24"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(64, 152.5F + 2.5F, 122, 30), sfR)
            Case 2
                text = "Guest Book"
                e.GetGraphics().DrawString(text, New Font("Lucida Sans Unicode", 18), bForeColor, New RectangleF(20, 20, 170, 15), sfC)

                text = "Only the most important questions..."
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(20, 40, 170, 20), sfR)

                text = "Who's the best programmer ?"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(20, 70, 170, 10), sfR)

                text = "Answer:   "
                ' The answer label is indented to x 30, and the answer at y 100 sits above the
                ' rule drawn at y 110 from x 30 to 130.
                e.GetGraphics().DrawString(text, New Font("Lucida Sans Unicode", 12), bForeColor, New RectangleF(30, 80, 100, 10), sfR)

                text = "...meeeeee!"
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(20, 100, 170, 10), sfR)

                e.GetGraphics().DrawLine(p, 30, 110, 130, 110)

                text = "My answer is correct because: "
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(20, 130, 170, 10), sfR)

                ' Empty 100-by-30 shapes are left below the prompts: a rectangle at y 140 and an
                ' ellipse at y 200.
                e.GetGraphics().DrawRectangle(p, 30, 140, 100, 30)

                text = "My statement is correct: "
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(20, 190, 170, 10), sfR)

                e.GetGraphics().DrawEllipse(p, 30, 200, 100, 30)

                text = "This notepad is provided as an illustration of     how databases can be used in a windows application environment."
                ' The note gets a 20-high rectangle so it can wrap to a second line within the 170
                ' width.
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(20, 250, 170, 20), sfR)
            Case 3
                text = "Imagination is everything, it is the preview of life's coming attractions."
                ' Page 3 holds one quotation at the top, drawn with sfR like the other body text.
                e.GetGraphics().DrawString(text, New Font("Arial", 12), bForeColor, New RectangleF(20, 20, 170, 10), sfR)
        End Select
    End Sub
#End Region
#End Region

End Class
