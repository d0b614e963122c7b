' Holds a helper that returns a path's extension without its leading dot, so "report.zip" gives
' "zip".
Imports System.IO
Imports System.Security.Cryptography
Imports Ionic.Zip
Module ZipHelper

    Private Function GetFileExtentionName(ByVal filePath As String) As String
        Dim strFileExtensionName As String = Path.GetExtension(filePath)
        ' The null-or-empty test runs first so Substring is never called on a null extension.
        If (Not String.IsNullOrEmpty(strFileExtensionName)) AndAlso strFileExtensionName.StartsWith(".") Then
            strFileExtensionName = strFileExtensionName.Substring(1)
        End If
        Return strFileExtensionName
    End Function

End Module
