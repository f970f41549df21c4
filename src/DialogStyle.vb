''' <summary>
''' Looks that AboutDialog.SetStyle gives the dialog.
''' </summary>
Public Enum DialogStyle
    ''' <summary>White with orange links.</summary>
    CodeProjectPl
End Enum 'DialogStyle
