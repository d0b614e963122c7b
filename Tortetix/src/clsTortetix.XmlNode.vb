' Writes one database element, with dbName and dbDesc child elements, to an XmlWriter that the
' caller supplies and that stays the caller's to open, finish and close.
Imports System
Imports System.Xml
Imports System.Xml.XPath

Partial Public Class clsTortetix

    Private Sub CreateNode(ByVal sName As String, ByVal sDesc As String, ByVal writer As XmlWriter)

        Try


            writer.WriteStartElement("database")


            writer.WriteStartElement("dbName")
            writer.WriteString(sName)
            writer.WriteEndElement()


            writer.WriteStartElement("dbDesc")
            writer.WriteString(sDesc)

            writer.WriteEndElement()
            writer.WriteEndElement()
        Catch ex As Exception
            Throw ex

        End Try
    End Sub


End Class
