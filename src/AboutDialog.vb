''' <summary>
''' About box: the product title as caption, a message, a link to the product's web page and OK.
''' </summary>
Public NotInheritable Class AboutDialog
    Inherits Form

    Friend labelMessage As Label
    Friend WithEvents linkUrl As LinkLabel
    Friend buttonOK As Button

    ' Constructor
    Public Sub New()
        InitializeComponent()
    End Sub 'New

#Region " InitializeComponent() "
    Private Sub InitializeComponent()
        Me.labelMessage = New Label()
        Me.linkUrl = New LinkLabel()
        Me.buttonOK = New Button()

        Me.labelMessage.Location = New Point(15, 15)
        Me.labelMessage.Size = New Size(470, 210)
        Me.linkUrl.Location = New Point(15, 235)
        Me.linkUrl.Size = New Size(470, 20)
        Me.buttonOK.DialogResult = DialogResult.OK
        Me.buttonOK.Location = New Point(405, 265)
        Me.buttonOK.Size = New Size(80, 23)
        Me.buttonOK.Text = "OK"

        Me.AcceptButton = Me.buttonOK
        Me.CancelButton = Me.buttonOK
        Me.ClientSize = New Size(500, 300)
        Me.Controls.AddRange(New Control() {Me.labelMessage, Me.linkUrl, Me.buttonOK})
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub
#End Region

    Public Sub SetTitle(ByVal title As String)
        Me.Text = title
    End Sub 'SetTitle

    Public Sub SetMessage(ByVal message As String)
        labelMessage.Text = message
    End Sub 'SetMessage

    Public Sub SetUrl(ByVal url As String)
        linkUrl.Text = url
    End Sub 'SetUrl

    ''' <summary>
    ''' Gives the dialog the colours of the style.
    ''' </summary>
    Public Overloads Sub SetStyle(ByVal style As DialogStyle)
        Select Case style
            Case DialogStyle.CodeProjectPl
                Me.BackColor = Color.White
                labelMessage.ForeColor = Color.FromArgb(51, 51, 51)
                linkUrl.LinkColor = Color.FromArgb(255, 153, 0)
                buttonOK.BackColor = Color.FromArgb(255, 153, 0)
        End Select
    End Sub 'SetStyle

    Private Sub linkUrl_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkUrl.LinkClicked
        ' As with Help > CodeProject, a browser that fails to start is ignored.
        Try
            System.Diagnostics.Process.Start(linkUrl.Text)
        Catch ex As Exception
        End Try
    End Sub 'linkUrl_LinkClicked

End Class 'AboutDialog
