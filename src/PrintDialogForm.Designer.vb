Partial Class PrintDialogForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer = Nothing
    Private label8 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private WithEvents textToPage As System.Windows.Forms.TextBox
    Private label6 As System.Windows.Forms.Label
    Private WithEvents textFromPage As System.Windows.Forms.TextBox
    Private WithEvents radioAllPages As System.Windows.Forms.RadioButton
    Private label5 As System.Windows.Forms.Label
    Private buttonOK As System.Windows.Forms.Button
    Private label4 As System.Windows.Forms.Label
    Private WithEvents checkCollate As System.Windows.Forms.CheckBox
    Private groupBox2 As System.Windows.Forms.GroupBox
    Private radioSomePages As System.Windows.Forms.RadioButton
    Private pictureUncollated As System.Windows.Forms.PictureBox
    Private groupBox4 As System.Windows.Forms.GroupBox
    Private WithEvents numericCopies As System.Windows.Forms.NumericUpDown
    Private pictureCollated As System.Windows.Forms.PictureBox
    Private WithEvents comboPrinterName As System.Windows.Forms.ComboBox
    Private label17 As System.Windows.Forms.Label
    Private label18 As System.Windows.Forms.Label
    Private groupBox3 As System.Windows.Forms.GroupBox
    Private checkPrintToFile As System.Windows.Forms.CheckBox
    Private WithEvents buttonProperty As System.Windows.Forms.Button
    Private label9 As System.Windows.Forms.Label
    Private label10 As System.Windows.Forms.Label
    Private label11 As System.Windows.Forms.Label
    Private labelDriver As System.Windows.Forms.Label
    Private labelComment As System.Windows.Forms.Label
    Private labelPort As System.Windows.Forms.Label
    Private labelStatus As System.Windows.Forms.Label
    Private buttonCancel As System.Windows.Forms.Button
    Private WithEvents radioCurrentPage As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Deletes all the resources.
    ''' </summary>
    ''' <param name="disposing">[in] Specifies whether dispose() is called or Finalize() is called.</param>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub 'Dispose

#Region "Windows Form Designer generated code"
    ''' <summary>
    ''' Required things for Noname Form Designer support
    ''' </summary>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(PrintDialogForm))
        Me.label8 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.textToPage = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.textFromPage = New System.Windows.Forms.TextBox()
        Me.radioAllPages = New System.Windows.Forms.RadioButton()
        Me.label5 = New System.Windows.Forms.Label()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.checkCollate = New System.Windows.Forms.CheckBox()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.radioCurrentPage = New System.Windows.Forms.RadioButton()
        Me.radioSomePages = New System.Windows.Forms.RadioButton()
        Me.pictureUncollated = New System.Windows.Forms.PictureBox()
        Me.groupBox4 = New System.Windows.Forms.GroupBox()
        Me.numericCopies = New System.Windows.Forms.NumericUpDown()
        Me.pictureCollated = New System.Windows.Forms.PictureBox()
        Me.comboPrinterName = New System.Windows.Forms.ComboBox()
        Me.label17 = New System.Windows.Forms.Label()
        Me.label18 = New System.Windows.Forms.Label()
        Me.groupBox3 = New System.Windows.Forms.GroupBox()
        Me.checkPrintToFile = New System.Windows.Forms.CheckBox()
        Me.buttonProperty = New System.Windows.Forms.Button()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.labelDriver = New System.Windows.Forms.Label()
        Me.labelComment = New System.Windows.Forms.Label()
        Me.labelPort = New System.Windows.Forms.Label()
        Me.labelStatus = New System.Windows.Forms.Label()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.groupBox2.SuspendLayout()
        CType(Me.pictureUncollated, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox4.SuspendLayout()
        CType(Me.numericCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureCollated, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(85, 78)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(30, 12)
        Me.label8.TabIndex = 5
        Me.label8.Text = ""
        Me.label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(85, 52)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(30, 12)
        Me.label7.TabIndex = 2
        Me.label7.Text = ""
        Me.label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textToPage
        '
        Me.textToPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.textToPage.Location = New System.Drawing.Point(120, 75)
        Me.textToPage.MaxLength = 5
        Me.textToPage.Name = "textToPage"
        Me.textToPage.Size = New System.Drawing.Size(40, 19)
        Me.textToPage.TabIndex = 6
        Me.textToPage.Text = TorvaVo.SR.Common_One()
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(165, 52)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(85, 14)
        Me.label6.TabIndex = 4
        Me.label6.Text = "from"
        Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'textFromPage
        '
        Me.textFromPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.textFromPage.Location = New System.Drawing.Point(120, 49)
        Me.textFromPage.MaxLength = 5
        Me.textFromPage.Name = "textFromPage"
        Me.textFromPage.Size = New System.Drawing.Size(40, 19)
        Me.textFromPage.TabIndex = 3
        Me.textFromPage.Text = TorvaVo.SR.Common_One()
        '
        'radioAllPages
        '
        Me.radioAllPages.Checked = True
        Me.radioAllPages.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radioAllPages.Location = New System.Drawing.Point(20, 25)
        Me.radioAllPages.Name = "radioAllPages"
        Me.radioAllPages.Size = New System.Drawing.Size(100, 16)
        Me.radioAllPages.TabIndex = 0
        Me.radioAllPages.TabStop = True
        Me.radioAllPages.Text = "All pages"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(165, 78)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(85, 14)
        Me.label5.TabIndex = 7
        Me.label5.Text = "to"
        Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'buttonOK
        '
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonOK.Location = New System.Drawing.Point(320, 285)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(80, 21)
        Me.buttonOK.TabIndex = 3
        Me.buttonOK.Text = "&Print"
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(20, 25)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(105, 14)
        Me.label4.TabIndex = 0
        Me.label4.Text = "Number of copies:"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'checkCollate
        '
        Me.checkCollate.Enabled = False
        Me.checkCollate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.checkCollate.Location = New System.Drawing.Point(20, 50)
        Me.checkCollate.Name = "checkCollate"
        Me.checkCollate.Size = New System.Drawing.Size(140, 18)
        Me.checkCollate.TabIndex = 2
        Me.checkCollate.Text = "Collate"
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.radioCurrentPage)
        Me.groupBox2.Controls.Add(Me.label8)
        Me.groupBox2.Controls.Add(Me.label7)
        Me.groupBox2.Controls.Add(Me.textToPage)
        Me.groupBox2.Controls.Add(Me.label6)
        Me.groupBox2.Controls.Add(Me.textFromPage)
        Me.groupBox2.Controls.Add(Me.radioAllPages)
        Me.groupBox2.Controls.Add(Me.label5)
        Me.groupBox2.Controls.Add(Me.radioSomePages)
        Me.groupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.groupBox2.Location = New System.Drawing.Point(15, 140)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(260, 133)
        Me.groupBox2.TabIndex = 1
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Range of pages"
        '
        'radioCurrentPage
        '
        Me.radioCurrentPage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radioCurrentPage.Location = New System.Drawing.Point(20, 100)
        Me.radioCurrentPage.Name = "radioPages"
        Me.radioCurrentPage.Size = New System.Drawing.Size(200, 16)
        Me.radioCurrentPage.TabIndex = 8
        Me.radioCurrentPage.Text = "Current page"
        '
        'radioSomePages
        '
        Me.radioSomePages.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radioSomePages.Location = New System.Drawing.Point(20, 50)
        Me.radioSomePages.Name = "radioSomePages"
        Me.radioSomePages.Size = New System.Drawing.Size(100, 16)
        Me.radioSomePages.TabIndex = 1
        Me.radioSomePages.Text = "Pages"
        '
        'pictureUncollated
        '
        Me.pictureUncollated.Image = CType(resources.GetObject("pictureUncollated.Image"), System.Drawing.Image)
        Me.pictureUncollated.Location = New System.Drawing.Point(40, 70)
        Me.pictureUncollated.Name = "pictureUncollated"
        Me.pictureUncollated.Size = New System.Drawing.Size(100, 38)
        Me.pictureUncollated.TabIndex = 5
        Me.pictureUncollated.TabStop = False
        '
        'groupBox4
        '
        Me.groupBox4.Controls.Add(Me.pictureUncollated)
        Me.groupBox4.Controls.Add(Me.numericCopies)
        Me.groupBox4.Controls.Add(Me.label4)
        Me.groupBox4.Controls.Add(Me.checkCollate)
        Me.groupBox4.Controls.Add(Me.pictureCollated)
        Me.groupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.groupBox4.Location = New System.Drawing.Point(290, 140)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Size = New System.Drawing.Size(200, 133)
        Me.groupBox4.TabIndex = 2
        Me.groupBox4.TabStop = False
        Me.groupBox4.Text = "Copies"
        '
        'numericCopies
        '
        Me.numericCopies.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.numericCopies.Location = New System.Drawing.Point(130, 22)
        Me.numericCopies.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericCopies.Name = "numericCopies"
        Me.numericCopies.Size = New System.Drawing.Size(50, 19)
        Me.numericCopies.TabIndex = 1
        Me.numericCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pictureCollated
        '
        Me.pictureCollated.Image = CType(resources.GetObject("pictureCollated.Image"), System.Drawing.Image)
        Me.pictureCollated.Location = New System.Drawing.Point(40, 70)
        Me.pictureCollated.Name = "pictureCollated"
        Me.pictureCollated.Size = New System.Drawing.Size(100, 38)
        Me.pictureCollated.TabIndex = 5
        Me.pictureCollated.TabStop = False
        Me.pictureCollated.Visible = False
        '
        'comboPrinterName
        '
        Me.comboPrinterName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPrinterName.Location = New System.Drawing.Point(95, 21)
        Me.comboPrinterName.Name = "comboPrinterName"
        Me.comboPrinterName.Size = New System.Drawing.Size(250, 20)
        Me.comboPrinterName.TabIndex = 1
        '
        'label17
        '
        Me.label17.Location = New System.Drawing.Point(20, 25)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(70, 14)
        Me.label17.TabIndex = 0
        Me.label17.Text = "Name:"
        '
        'label18
        '
        Me.label18.Location = New System.Drawing.Point(20, 48)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(70, 14)
        Me.label18.TabIndex = 2
        Me.label18.Text = "Status:"
        '
        'groupBox3
        '
        Me.groupBox3.Controls.Add(Me.checkPrintToFile)
        Me.groupBox3.Controls.Add(Me.buttonProperty)
        Me.groupBox3.Controls.Add(Me.comboPrinterName)
        Me.groupBox3.Controls.Add(Me.label17)
        Me.groupBox3.Controls.Add(Me.label18)
        Me.groupBox3.Controls.Add(Me.label9)
        Me.groupBox3.Controls.Add(Me.label10)
        Me.groupBox3.Controls.Add(Me.label11)
        Me.groupBox3.Controls.Add(Me.labelDriver)
        Me.groupBox3.Controls.Add(Me.labelComment)
        Me.groupBox3.Controls.Add(Me.labelPort)
        Me.groupBox3.Controls.Add(Me.labelStatus)
        Me.groupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.groupBox3.Location = New System.Drawing.Point(15, 10)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Size = New System.Drawing.Size(475, 120)
        Me.groupBox3.TabIndex = 0
        Me.groupBox3.TabStop = False
        Me.groupBox3.Text = "Printer"
        '
        'checkPrintToFile
        '
        Me.checkPrintToFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.checkPrintToFile.Location = New System.Drawing.Point(355, 90)
        Me.checkPrintToFile.Name = "checkPrintToFile"
        Me.checkPrintToFile.Size = New System.Drawing.Size(115, 18)
        Me.checkPrintToFile.TabIndex = 11
        Me.checkPrintToFile.Text = "Print to file"
        '
        'buttonProperty
        '
        Me.buttonProperty.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonProperty.Location = New System.Drawing.Point(355, 21)
        Me.buttonProperty.Name = "buttonProperty"
        Me.buttonProperty.Size = New System.Drawing.Size(100, 21)
        Me.buttonProperty.TabIndex = 10
        Me.buttonProperty.Text = "Properties..."
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(20, 63)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(70, 14)
        Me.label9.TabIndex = 4
        Me.label9.Text = "Paper:"
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(20, 78)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(70, 14)
        Me.label10.TabIndex = 6
        Me.label10.Text = "Paper size:"
        '
        'label11
        '
        Me.label11.Location = New System.Drawing.Point(20, 93)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(70, 14)
        Me.label11.TabIndex = 8
        Me.label11.Text = ""
        '
        'labelDriver
        '
        Me.labelDriver.Location = New System.Drawing.Point(95, 63)
        Me.labelDriver.Name = "labelDriver"
        Me.labelDriver.Size = New System.Drawing.Size(355, 14)
        Me.labelDriver.TabIndex = 5
        '
        'labelComment
        '
        Me.labelComment.Location = New System.Drawing.Point(95, 93)
        Me.labelComment.Name = "labelComment"
        Me.labelComment.Size = New System.Drawing.Size(245, 14)
        Me.labelComment.TabIndex = 9
        '
        'labelPort
        '
        Me.labelPort.Location = New System.Drawing.Point(95, 78)
        Me.labelPort.Name = "labelPort"
        Me.labelPort.Size = New System.Drawing.Size(355, 14)
        Me.labelPort.TabIndex = 7
        '
        'labelStatus
        '
        Me.labelStatus.Location = New System.Drawing.Point(95, 48)
        Me.labelStatus.Name = "labelStatus"
        Me.labelStatus.Size = New System.Drawing.Size(355, 14)
        Me.labelStatus.TabIndex = 3
        '
        'buttonCancel
        '
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonCancel.Location = New System.Drawing.Point(410, 285)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(80, 21)
        Me.buttonCancel.TabIndex = 4
        Me.buttonCancel.Text = "Close"
        '
        'PrintDialogForm
        '
        Me.AcceptButton = Me.buttonOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.buttonCancel
        Me.ClientSize = New System.Drawing.Size(504, 318)
        Me.ControlBox = False
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.groupBox4)
        Me.Controls.Add(Me.groupBox3)
        Me.Controls.Add(Me.buttonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintSettingDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print setting dialog"
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        CType(Me.pictureUncollated, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox4.ResumeLayout(False)
        CType(Me.numericCopies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureCollated, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub 'InitializeComponent


#End Region

End Class 'PrintDialogForm
