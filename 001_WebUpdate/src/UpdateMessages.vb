' Holds the user-visible German texts shown while an update is searched for, downloaded and
' installed. Each text is a string property whose backing field starts with a default, and the
' property grid can expand and edit them. ToXMLNode writes every public property as a child node
' named after the property. FromXMLNode, FromXElement and FromXmlFile read such children back by
' matching their names to property names. Anything absent or unmatched keeps its default, so
' partial XML still yields a complete object.
#Region "Imports"
Imports System.Reflection
Imports System.ComponentModel
Imports System.Xml
Imports Serialization
#End Region

#Region "UpdateMessages"
''' <summary>
''' Stellt die Texte bei der Suche und dem Download eines Updates bereit.
''' </summary>
<Serializable(),
TypeConverter(GetType(ExpandableObjectConverter)),
Description("Erweitern, um die verwendeten Texte beim Update zu bearbeiten.")>
Public Class UpdateMessages

#Region "Members"
    ''' <summary>
    ''' Each initializer must equal the DefaultValue attribute of its property. Reset in the
    ''' property grid writes the attribute text, and designers compare against it to decide whether
    ''' a value changed, so a mismatch makes a fresh instance and a reset one differ.
    ''' </summary>
    Private _FileMenuItemText As String = "Datei"
    Private _ToolsMenuItemText As String = "Extras"
    Private _InstallButtonText As String = "Installieren"
    ''' <summary>
    ''' Per its Description this labels the button that ends the update after an abort, rather than
    ''' the regular install label.
    ''' </summary>
    Private _InstallButtonTextAfterCancelation As String = "OK"
    Private _CancelButtonText As String = "Abbrechen"
    Private _OptionButtonText As String = "Optionen..."
    Private _StartButtonText As String = "Start..."
    Private _HomepageLinkText As String = "Mehr Informationen..."
    Private _UpdateDialogCaption As String = "Update"
    ''' <summary>
    ''' This message quotes the start button as 'Start' and the one below quotes 'Installieren'.
    ''' Nothing links these quotes to StartButtonText or InstallButtonText, so changing a caption
    ''' needs a matching edit to the message text.
    ''' </summary>
    Private _NewVersionAvailable As String = "Eine neuere Version der Anwendung steht zur Verfügung. Klicken Sie auf die Schaltfläche 'Start' um das Update herunterzuladen und zu installieren."
    Private _UpdateIsLoading As String = "Das Update wird heruntergeladen. Bitte haben Sie ein wenig Geduld..."
    Private _ExitAndInstall As String = "Um das Update zu installieren muss die Anwendung beendet werden. Klicken Sie auf 'Installieren' um die Anwendung zu beenden und die Installation zu beginnen."
    Private _DownloadCanceled As String = "Der Download wurde unerwartet abgebrochen, bitte versuchen Sie es später erneut."
    Private _LikeToCancel As String = "Wollen Sie den Updatevorgang wirklich abbrechen?"
    Private _DownloadCanceledByUser As String = "Der Download des Updates wurde beendet."
    Private _NoNewVersionAvailable As String = "Es ist keine neue Version verfügbar."
    Private _UpdateServerNotAvailable As String = "Der Update-Server konnte nicht erreicht werden. Bitte versuchen Sie es zu einem späteren Zeitpunkt noch einmal."
    Private _IgnoreThisVersion As String = "Wollen Sie diese Version wirklich ignorieren?"
    Private _IgnoreButtonText As String = "Dieses Update ignorieren"
    Private _ResetIgnoredButtonText As String = "Ignoriertes Update zurücksetzen"
    Private _OpenFolderButtonText As String = "Ordner für geladene Updates öffnen..."
    Private _LicenseDialogCaption As String = "Lizenzvereinbarung"
    Private _AcceptButtonText As String = "Akzeptieren"
    Private _DeclineButtonText As String = "Ablehnen"
    Private _SelectTargetDir As String = "Wählen sie ein Verzeichnis um das Update zu speichern."
    ''' <summary>
    ''' Worded as a yes/no question where yes means choosing a different directory, so any prompt
    ''' built from it must treat yes as "pick again" and not as "overwrite".
    ''' </summary>
    Private _FilesExist As String = "Das gewählte Verzeichnis enthält Dateien die während des Downloads überschrieben werden. Wollen Sie ein anderes Verzeichnis auswählen?"
#End Region

#Region "Properties"
    ''' <summary>
    ''' Beschriftung des Menüelements 'Datei'.
    ''' </summary>
    <DefaultValue("Datei"),
    Description("Beschriftung des Menüelements 'Datei'.")>
    Public Property FileMenuItemText As String
        Get
            Return _FileMenuItemText
        End Get
        Set(value As String)
            ' Setters store any value, including Nothing. ToXMLNode calls ToString on every
            ' property, so a property set to Nothing makes serialisation throw.
            _FileMenuItemText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung des Menüelements 'Extras'.
    ''' </summary>
    <DefaultValue("Extras"),
    Description("Beschriftung des Menüelements 'Extras'.")>
    Public Property ToolsMenuItemText As String
        Get
            Return _ToolsMenuItemText
        End Get
        Set(value As String)
            _ToolsMenuItemText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung der Schaltfläche zum Starten des Installationsvorgangs.
    ''' </summary>
    <DefaultValue("Installieren"),
    Description("Beschriftung der Schaltfläche zum Starten des Installationsvorgangs.")>
    Public Property InstallButtonText As String
        Get
            Return _InstallButtonText
        End Get
        Set(value As String)
            _InstallButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' Its DefaultValue "OK" has to stay in step with the field initializer, like every other
    ''' property here.
    ''' </summary>
    <DefaultValue("OK"),
     Description("Beschriftung der Schaltfläche zum Beenden des Updates nach einem Abbruch.")>
    Public Property InstallButtonTextAfterCancelation As String
        Get
            Return _InstallButtonTextAfterCancelation
        End Get
        Set(value As String)
            _InstallButtonTextAfterCancelation = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung der Schaltfläche zum Abbrechen des Updatevorgangs.
    ''' </summary>
    <DefaultValue("Abbrechen"),
    Description("Beschriftung der Schaltfläche zum Abbrechen des Updatevorgangs.")>
    Public Property CancelButtonText As String
        Get
            Return _CancelButtonText
        End Get
        Set(value As String)
            _CancelButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung der Schaltfläche zum Öffnen des Dialogs mit den Updateoptionen.
    ''' </summary>
    <DefaultValue("Optionen..."),
    Description("Beschriftung der Schaltfläche zum Öffnen des Dialogs mit den Updateoptionen.")>
    Public Property OptionButtonText As String
        Get
            Return _OptionButtonText
        End Get
        Set(value As String)
            _OptionButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung der Schaltfläche zum Starten des Updates.
    ''' </summary>
    <DefaultValue("Start..."),
    Description("Beschriftung der Schaltfläche zum Starten des Updates.")>
    Public Property StartButtonText As String
        Get
            Return _StartButtonText
        End Get
        Set(value As String)
            _StartButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung des Links zur Homepage.
    ''' </summary>
    <DefaultValue("Mehr Informationen..."),
    Description("Beschriftung des Links zur Homepage.")>
    Public Property HomepageLinkText As String
        Get
            Return _HomepageLinkText
        End Get
        Set(value As String)
            _HomepageLinkText = value
        End Set
    End Property

    ''' <summary>
    ''' Der Titel des Updatedialogs.
    ''' </summary>
    <DefaultValue("Update"),
    Description("Der Titel des Updatedialogs.")>
    Public Property UpdateDialogCaption As String
        Get
            Return _UpdateDialogCaption
        End Get
        Set(value As String)
            _UpdateDialogCaption = value
        End Set
    End Property

    ''' <summary>
    ''' Die Nachricht, die angezeigt wird wenn eine neuere Version der Anwendung verfügbar ist.
    ''' </summary>
    <DefaultValue("Eine neuere Version der Anwendung steht zur Verfügung. Klicken Sie auf die Schaltfläche 'Start' um das Update herunterzuladen und zu installieren."),
    Description("Die Nachricht, die angezeigt wird wenn eine neuere Version der Anwendung verfügbar ist.")>
    Public Property NewVersionAvailable As String
        Get
            Return _NewVersionAvailable
        End Get
        Set(value As String)
            _NewVersionAvailable = value
        End Set
    End Property

    ''' <summary>
    ''' Die Nachricht, die angezeigt wird wenn das Update heruntergeladen wird.
    ''' </summary>
    <DefaultValue("Das Update wird heruntergeladen. Bitte haben Sie ein wenig Geduld..."),
    Description("Die Nachricht, die angezeigt wird wenn das Update heruntergeladen wird.")>
    Public Property UpdateIsLoading As String
        Get
            Return _UpdateIsLoading
        End Get
        Set(value As String)
            _UpdateIsLoading = value
        End Set
    End Property

    ''' <summary>
    ''' Die Nachricht, die angezeigt wird wenn das Update heruntergeladen ist und die Installation gestartet werden soll.
    ''' </summary>
    <DefaultValue("Um das Update zu installieren muss die Anwendung beendet werden. Klicken Sie auf 'Installieren' um die Anwendung zu beenden und die Installation zu beginnen."),
    Description("Die Nachricht, die angezeigt wird wenn das Update heruntergeladen ist und die Installation gestartet werden soll.")>
    Public Property ExitAndInstall As String
        Get
            Return _ExitAndInstall
        End Get
        Set(value As String)
            _ExitAndInstall = value
        End Set
    End Property

    ''' <summary>
    ''' Die Nachricht, die angezeigt wird wenn der Download abgebrochen wurde.
    ''' </summary>
    <DefaultValue("Der Download wurde unerwartet abgebrochen, bitte versuchen Sie es später erneut."),
    Description("Die Nachricht, die angezeigt wird wenn der Download abgebrochen wurde.")>
    Public Property DownloadCanceled As String
        Get
            Return _DownloadCanceled
        End Get
        Set(value As String)
            _DownloadCanceled = value
        End Set
    End Property

    ''' <summary>
    ''' Die Frage, die angezeigt wird wenn der Benutzer versucht den Updatevorgang abzubrechen.
    ''' </summary>
    <DefaultValue("Wollen Sie den Updatevorgang wirklich abbrechen?"),
    Description("Die Frage, die angezeigt wird wenn der Benutzer versucht den Updatevorgang abzubrechen.")>
    Public Property LikeToCancel As String
        Get
            Return _LikeToCancel
        End Get
        Set(value As String)
            _LikeToCancel = value
        End Set
    End Property

    ''' <summary>
    ''' Die Nachricht, die angezeigt wird wenn der Download vom Benutzer abgebrochen wurde.
    ''' </summary>
    <DefaultValue("Der Download des Updates wurde beendet."),
    Description("Die Nachricht, die angezeigt wird wenn der Download vom Benutzer abgebrochen wurde.")>
    Public Property DownloadCanceledByUser As String
        Get
            Return _DownloadCanceledByUser
        End Get
        Set(value As String)
            _DownloadCanceledByUser = value
        End Set
    End Property

    ''' <summary>
    ''' Die Nachricht, die angezeigt wird wenn keine neuere Version verfügbar ist.
    ''' </summary>
    <DefaultValue("Es ist keine neue Version verfügbar."),
    Description("Die Nachricht, die angezeigt wird wenn keine neuere Version verfügbar ist.")>
    Public Property NoNewVersionAvailable As String
        Get
            Return _NoNewVersionAvailable
        End Get
        Set(value As String)
            _NoNewVersionAvailable = value
        End Set
    End Property

    ''' <summary>
    ''' Die Nachricht, die angezeigt wird wenn der Update-Server nicht erreichbar ist.
    ''' </summary>
    <DefaultValue("Der Update-Server konnte nicht erreicht werden. Bitte versuchen Sie es zu einem späteren Zeitpunkt noch einmal."),
    Description("Die Nachricht, die angezeigt wird wenn der Update-Server nicht erreichbar ist.")>
    Public Property UpdateServerNotAvailable As String
        Get
            Return _UpdateServerNotAvailable
        End Get
        Set(value As String)
            _UpdateServerNotAvailable = value
        End Set
    End Property

    ''' <summary>
    ''' Die Nachricht, die angezeigt wird wenn der Benutzer versucht eine Version zu ignorieren.
    ''' </summary>
    <DefaultValue("Wollen Sie diese Version wirklich ignorieren?"),
    Description("Die Nachricht, die angezeigt wird wenn der Benutzer versucht eine Version zu ignorieren.")>
    Public Property IgnoreThisVersion As String
        Get
            Return _IgnoreThisVersion
        End Get
        Set(value As String)
            _IgnoreThisVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung der Schaltfläche zum Ignorieren eines Updates.
    ''' </summary>
    <DefaultValue("Dieses Update ignorieren"),
    Description("Beschriftung der Schaltfläche zum Ignorieren eines Updates.")>
    Public Property IgnoreButtonText As String
        Get
            Return _IgnoreButtonText
        End Get
        Set(value As String)
            _IgnoreButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung der Schaltfläche zum Zurücksetzen eines ignorierten Updates.
    ''' </summary>
    <DefaultValue("Ignoriertes Update zurücksetzen"),
    Description("Beschriftung der Schaltfläche zum Zurücksetzen eines ignorierten Updates.")>
    Public Property ResetIgnoredButtonText As String
        Get
            Return _ResetIgnoredButtonText
        End Get
        Set(value As String)
            _ResetIgnoredButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung der Schaltfläche zum öffnen des Downloadverzeichnisses.
    ''' </summary>
    <DefaultValue("Ordner für geladene Updates öffnen..."),
    Description("Beschriftung der Schaltfläche zum öffnen des Downloadverzeichnisses.")>
    Public Property OpenFolderButtonText As String
        Get
            Return _OpenFolderButtonText
        End Get
        Set(value As String)
            _OpenFolderButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung des Lizenzdialogs.
    ''' </summary>
    <DefaultValue("Lizenzvereinbarung"),
    Description("Beschriftung des Lizenzdialogs.")>
    Public Property LicenseDialogCaption As String
        Get
            Return _LicenseDialogCaption
        End Get
        Set(value As String)
            _LicenseDialogCaption = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung des 'Akzeptieren'-Buttons im Lizenzdialog.
    ''' </summary>
    <DefaultValue("Akzeptieren"),
    Description("Beschriftung des 'Akzeptieren'-Buttons im Lizenzdialog.")>
    Public Property AcceptButtonText As String
        Get
            Return _AcceptButtonText
        End Get
        Set(value As String)
            _AcceptButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung des 'Ablehnen'-Buttons im Lizenzdialog.
    ''' </summary>
    <DefaultValue("Ablehnen"),
    Description("Beschriftung des 'Ablehnen'-Buttons im Lizenzdialog.")>
    Public Property DeclineButtonText As String
        Get
            Return _DeclineButtonText
        End Get
        Set(value As String)
            _DeclineButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' The default asks the user where the downloaded update should be saved. The attribute text
    ''' must match the initializer of _SelectTargetDir.
    ''' </summary>
    <DefaultValue("Wählen sie ein Verzeichnis um das Update zu speichern."),
     Description("Hinweißtext um den Benutzer nach einem Speicherort zu fragen.")>
    Public Property SelectTargetDir As String
        Get
            Return _SelectTargetDir
        End Get
        Set(value As String)
            _SelectTargetDir = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute repeats the long initializer of _FilesExist word for word, so an edit to one
    ''' needs the same edit to the other.
    ''' </summary>
    <DefaultValue("Das gewählte Verzeichnis enthält Dateien die während des Downloads überschrieben werden. Wollen Sie ein anderes Verzeichnis auswählen?"),
    Description("Hinweißtext um den Benutzer nach einem neuen Speicherort zu fragen um das Überschreiben von Dateien zu verhindern.")>
    Public Property FilesExist As String
        Get
            Return _FilesExist
        End Get
        Set(value As String)
            _FilesExist = value
        End Set
    End Property

#End Region

#Region "Serialisation"
    ''' <summary>
    ''' Builds the serialised form and returns it without attaching it to doc; the caller must
    ''' append the returned node wherever it belongs.
    ''' </summary>
    Public Function ToXMLNode(doc As XmlDocument) As XmlNode
        Dim __root As XmlNode = doc.CreateElement("UpdateMessages")

        Dim _props() As PropertyInfo
        Dim _Type As Type = GetType(UpdateMessages)
        ' GetProperties without binding flags returns the public properties, here exactly the text
        ' properties. Reflection does not promise an order, but the readers match by name, so
        ' child order does not matter.
        _props = _Type.GetProperties()

        For Each _info As PropertyInfo In _props
            ' The Nothing index argument works because no property is indexed. A property holding
            ' Nothing throws here.
            Dim _strVal As String = _info.GetValue(Me, Nothing).ToString
            ' The property name is passed as the node name. FromXMLNode matches child names
            ' against property names, so renaming a property leaves previously written XML for it
            ' unread.
            Dim _n As XmlNode = Serializer.XML.Aid.ToNode(_strVal, _info.Name, doc)
            __root.AppendChild(_n)
        Next

        Return __root
    End Function

    ''' <summary>
    ''' Starts from a new instance, so every property missing from node keeps its default text.
    ''' </summary>
    Public Shared Function FromXMLNode(node As XmlNode) As UpdateMessages
        Dim _msg As New UpdateMessages
        Dim _type As Type = GetType(UpdateMessages)
        ' A node of Nothing throws here, outside the Try, and the exception reaches the caller.
        ' FromXmlFile relies on this and turns it into a message box.
        For Each cn As XmlNode In node.ChildNodes
            Try
                ' Each child is handled inside its own Try, so one bad child never stops the
                ' others from being read.
                Dim _strValue As String = Serializer.XML.Aid.NodeToString(cn)
                ' GetProperty is case-sensitive and returns Nothing for an unknown name, so
                ' SetValue then throws and the Catch skips the child. For example, a child
                ' CancelButtonText sets that property, while a child cancelButtonText, a comment
                ' node (named #comment) or an unknown element leaves the defaults untouched.
                _type.GetProperty(cn.Name).SetValue(_msg, _strValue, Nothing)
            Catch ex As Exception
            End Try
        Next

        Return _msg
    End Function

    ''' <summary>
    ''' node.Elements yields the child elements of every element in the sequence. Passing a sequence
    ''' holding the UpdateMessages element reads its children as properties; passing those children
    ''' directly would read their grandchildren and change nothing.
    ''' </summary>
    Public Shared Function FromXElement(node As IEnumerable(Of Xml.Linq.XElement)) As UpdateMessages
        Dim _res As New UpdateMessages
        Dim _type As Type = GetType(UpdateMessages)

        For Each ele As Xml.Linq.XElement In node.Elements
            Try
                ' XElement.Value concatenates the text of all descendants, so nested markup inside
                ' a message is flattened to plain text.
                Dim _strValue As String = ele.Value
                ' LocalName drops any namespace before the lookup. Unknown names fail on the
                ' Nothing returned by GetProperty and are skipped by the Catch, as in FromXMLNode.
                _type.GetProperty(ele.Name.LocalName).SetValue(_res, _strValue, Nothing)
            Catch ex As Exception
            End Try
        Next

        Return _res
    End Function

    ''' <summary>
    ''' Erzeugt ein neues UpdateMessages-Objekt aus Daten einer XML-Datei.
    ''' </summary>
    ''' <param name="filename">Pfad zur XML-Datei.</param>
    ''' <returns>Gibt ein UpdateMessages-Objekt zurück.</returns>
    Public Shared Function FromXmlFile(filename As String) As UpdateMessages
        ' Pre-filled with defaults so the function still returns a usable object when loading
        ' fails.
        Dim res As New UpdateMessages
        Try
            Dim l_doc As New XmlDocument
            ' With no resolver the document does not fetch external resources, such as a
            ' referenced DTD, while loading.
            l_doc.XmlResolver = Nothing
            l_doc.Load(filename)
            ' Takes the first element with this tag at any depth in the file. If there is none,
            ' the XmlNodeList indexer returns Nothing, FromXMLNode throws, and control reaches the
            ' Catch.
            res = FromXMLNode(l_doc.GetElementsByTagName("UpdateMessages")(0))
        Catch ex As Exception
            ' Failures are reported to the user instead of being thrown. The message box blocks
            ' the calling thread until it is dismissed.
            MsgBox(ex.Message)
        End Try
        ' res is only replaced after FromXMLNode returns. A failure therefore returns the
        ' untouched defaults, never a partially filled object.
        Return res
    End Function

#End Region


End Class
#End Region
