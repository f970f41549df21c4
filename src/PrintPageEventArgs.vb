''' <summary>
''' Event data for one page that is previewed or printed.
''' </summary>
Public NotInheritable Class PrintPageEventArgs
    Inherits EventArgs

    ' Internal variables
    Private pageGraphics As System.Drawing.Graphics
    Private hasMorePagesValue As Boolean
    ''' <summary>
    ''' No range check is made on the page number.
    ''' </summary>
    Private pageNumberValue As Integer

    ' Constructor
    Public Sub New(ByVal graphics As System.Drawing.Graphics, ByVal hasMorePages As Boolean, ByVal pageNumber As Integer)
        ' Values are fixed when the event is created and exposed only through getters, so a
        ' handler cannot change them.
        pageGraphics = graphics
        hasMorePagesValue = hasMorePages
        pageNumberValue = pageNumber
    End Sub 'New

    ' Graphics surface of the page
    Public Function GetGraphics() As System.Drawing.Graphics
        Return pageGraphics
    End Function 'GetGraphics

    ' More pages follow
    Public Function GetHasMorePages() As Boolean
        Return hasMorePagesValue
    End Function 'GetHasMorePages

    ' Number of the current page
    Public Function GetPageNumber() As Integer
        Return pageNumberValue
    End Function 'GetPageNumber

End Class
