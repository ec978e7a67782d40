' Turns XML text into ListaRPS arrays, and any object back into XML text, using XmlSerializer in
' both directions.
Imports System.Xml.Serialization


Partial Public Class ParametrosTagsNFSe

    Private Function DesSerializar(ByVal XMLstr As String) As ListaRPS()

        Dim result As ListaRPS()

        Dim XML As String

        ' The caller passes only sibling ListaRPS elements, so they are wrapped in the root
        ' element that a ListaRPS() serializer reads by default; two elements give a two-item
        ' array.
        XML = "<ArrayOfListaRPS xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" _
            & XMLstr _
            & "</ArrayOfListaRPS>"

        Dim ser As New XmlSerializer(GetType(ListaRPS()))

        result = CType(ser.Deserialize(New System.IO.StringReader(XML)), ListaRPS())

        Return result

    End Function

    Private Function Serializar(ByVal Objeto As Object) As String

        Dim ser As New XmlSerializer(Objeto.GetType())
        Dim sWrt As New System.IO.StringWriter

        ' StringWriter reports UTF-16, so the XML declaration in the result says utf-16.
        ser.Serialize(sWrt, Objeto)

        Return sWrt.ToString()

    End Function

End Class
