''' <summary>
''' One RPS entry of the lists that ParametrosTagsNFSe reads with XmlSerializer, as bare ListaRPS
''' elements inside an ArrayOfListaRPS root. XmlSerializer needs the class public with a
''' parameterless constructor.
''' </summary>
Public Class ListaRPS

End Class
