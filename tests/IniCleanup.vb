''' <summary>
''' Tests that open the print setting dialog start and end without the INI file in which IniFile
''' keeps the chosen printer.
''' </summary>
Public MustInherit Class IniCleanup
    Implements IDisposable

    ' Beside the running program, named after the product (the program's
    ' Application.ProductName, which is its title).
    Private ReadOnly iniPath As String = IO.Path.Combine(Application.StartupPath, ProductInfo.ProductTitle & ".ini")

    Protected Sub New()
        IO.File.Delete(iniPath)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(iniPath)
    End Sub

End Class
