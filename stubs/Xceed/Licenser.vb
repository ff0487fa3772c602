' Stand-in for the Xceed Zip library, which can't be had here: Sub Main sets only its licence key.
Namespace Xceed.Zip

    Public NotInheritable Class Licenser

        ''' <summary>
        ''' The key the program hands to the zip library at its start; it is kept and not checked.
        ''' </summary>
        Public Shared Property LicenseKey() As String
    End Class
End Namespace
