' Stand-in for Office's shared library (office.dll, Microsoft.Office.Core): only what the program
' calls. The UI language is this machine's own.
Namespace Microsoft.Office.Core

    Public Enum MsoAppLanguageID
        msoLanguageIDUI = 2
    End Enum

    Public Class LanguageSettings
        Public ReadOnly Property LanguageID(ByVal Id As MsoAppLanguageID) As Integer
            Get
                Return Globalization.CultureInfo.CurrentCulture.LCID
            End Get
        End Property
    End Class
End Namespace
