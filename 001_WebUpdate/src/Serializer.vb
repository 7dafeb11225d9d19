#Region "Imports"
Imports System.Xml
#End Region

Namespace Global.Serialization.Serializer.XML

    ''' <summary>
    ''' Hilfsfunktionen zum Schreiben und Lesen einfacher Werte als XML-Elemente.
    ''' </summary>
    Public Class Aid

        ''' <summary>
        ''' Erzeugt ein Element mit dem Namen name, das value als Text enthält.
        ''' </summary>
        ''' <param name="value">Der Wert, der als Text geschrieben wird.</param>
        ''' <param name="name">Der Name des Elements.</param>
        ''' <param name="doc">Das Dokument, zu dem das Element gehört.</param>
        Public Shared Function ToNode(value As String, name As String, doc As XmlDocument) As XmlNode
            Dim _n As XmlNode = doc.CreateElement(name)
            _n.InnerText = value
            Return _n
        End Function

        ''' <summary>
        ''' Gibt den Text eines Knotens zurück.
        ''' </summary>
        Public Shared Function NodeToString(node As XmlNode) As String
            Return node.InnerText
        End Function

    End Class

End Namespace
