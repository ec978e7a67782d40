''' <summary>
''' Reads single values out of the request documents that callers pass in as text.
''' </summary>
Public Class XmlUtil

    ''' <summary>
    ''' The tag of the last ObterValorTagXml call. It is set before the document is read, so a
    ''' caller that fails on the value just returned (a CDbl of an empty text, for example) can
    ''' name the tag in its message.
    ''' </summary>
    Public sTagAtual As String = ""

    ''' <summary>
    ''' Returns the text of the first a_Tag element inside the first a_ParentTag element of
    ''' a_Xml, at any depth. Names are compared without prefix or namespace, and with case. A
    ''' missing parent or tag gives "", so callers can test the result against "" or call
    ''' Trim/ToUpper on it. A document that is not well-formed throws XmlException.
    ''' </summary>
    Public Function ObterValorTagXml(ByVal a_Xml As String, ByVal a_ParentTag As String, ByVal a_Tag As String) As String
        sTagAtual = a_Tag

        Dim oDoc As XDocument = XDocument.Parse(a_Xml)

        Dim oParent As XElement = oDoc.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = a_ParentTag)
        If oParent Is Nothing Then
            Return ""
        End If

        Dim oTag As XElement = oParent.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = a_Tag)
        If oTag Is Nothing Then
            Return ""
        End If

        Return oTag.Value
    End Function

End Class
