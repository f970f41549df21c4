Imports System.Reflection

''' <summary>
''' Read-only values of the product. Title, company and copyright are the assembly's own, set in
''' App.vbproj.
''' </summary>
Public NotInheritable Class ProductInfo

    ''' <summary>
    ''' Private, so the class is never instantiated and is used only through its shared properties.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared ReadOnly Property ProductTitle() As String
        Get
            ' GetAttribute returns Nothing when the assembly lacks the attribute, and reading
            ' Title then throws a NullReferenceException.
            Return GetAttribute(Of AssemblyTitleAttribute)().Title
        End Get
    End Property

    Public Shared ReadOnly Property CompanyAuthor() As String
        Get
            Return GetAttribute(Of AssemblyCompanyAttribute)().Company
        End Get
    End Property

    Public Shared ReadOnly Property CompanyUrl() As String
        Get
            ' A fixed string, unlike the other properties, which come from assembly attributes.
            Return "http://www.contoso.com"
        End Get
    End Property

    Public Shared ReadOnly Property CopyrightNotice() As String
        Get
            Return GetAttribute(Of AssemblyCopyrightAttribute)().Copyright
        End Get
    End Property

    Private Shared Function GetAttribute(Of T As Attribute)() As T
        ' Reads the assembly that contains ProductInfo rather than the entry assembly, so under a
        ' test host the values are still the program's own.
        Return DirectCast(Attribute.GetCustomAttribute(GetType(ProductInfo).Assembly, GetType(T)), T)
    End Function 'GetAttribute

End Class 'ProductInfo
