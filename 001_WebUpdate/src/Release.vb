#Region "Imports"
Imports System.Xml
Imports Serialization
#End Region

''' <summary>
''' Die Angaben der Releasedatei auf dem Update-Server zur neuesten Version.
''' </summary>
Public Class Release

#Region "Properties"
    ''' <summary>
    ''' Die Versionsnummer des Releases.
    ''' </summary>
    Public Property Version As Version

    ''' <summary>
    ''' Der Status des Releases; nur Released wird als Update angeboten.
    ''' </summary>
    Public Property State As ReleaseState

    ''' <summary>
    ''' Die Adresse der Setupdatei.
    ''' </summary>
    Public Property SetupURL As String = ""

    ''' <summary>
    ''' Der Kommentar zum Release.
    ''' </summary>
    Public Property Comment As String = ""
#End Region

#Region "Serialisation"
    ''' <summary>
    ''' Liest ein Release aus einem Release-Element: Version, ReleaseState, SetupURL und Comment.
    ''' Unknown elements are skipped; a missing or bad version or a bad state throws, so the
    ''' caller sees the file as unreadable.
    ''' </summary>
    Public Shared Function FromXMLNode(node As XmlNode) As Release
        Dim _rel As New Release
        For Each cn As XmlNode In node.ChildNodes
            Dim _strValue As String = Serializer.XML.Aid.NodeToString(cn)
            Select Case cn.Name
                Case "Version"
                    _rel.Version = New Version(_strValue)
                Case "ReleaseState"
                    _rel.State = CType([Enum].Parse(GetType(ReleaseState), _strValue), ReleaseState)
                Case "SetupURL"
                    _rel.SetupURL = _strValue
                Case "Comment"
                    _rel.Comment = _strValue
            End Select
        Next
        If _rel.Version Is Nothing Then Throw New XmlException("Release ohne Version.")
        Return _rel
    End Function
#End Region

End Class
