#Region "Imports"
Imports System
Imports System.IO
Imports Serialization
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Xml.Serialization
#End Region

#Region "Enumerations"
''' <summary>
''' Gibt den Status der Releaseversion an.
''' </summary>
<Serializable(),
Description("Gibt den Status der Releaseversion an.")>
Public Enum ReleaseState
    ''' <summary>
    ''' The numbers are set explicitly, so a ReleaseState stored as an integer keeps its meaning
    ''' if members are reordered or added.
    ''' </summary>
    Released = 0
    Suspended = 1
    WorkInProgress = 2
End Enum

''' <summary>
''' Gibt den Status der Suche nach Updates an.
''' </summary>
Public Enum UpdateSearchResult
    ''' <summary>
    ''' No is 0, so an UpdateEventArgs built with the parameterless constructor reports No until
    ''' SearchResult is set.
    ''' </summary>
    No = 0
    Yes = 1
    [Error] = 2
End Enum
#End Region

#Region "EventArgs"
''' <summary>
''' Stellt die Daten für die Ereignisargumente bereit.
''' </summary>
Public Class UpdateEventArgs
    Inherits EventArgs

#Region "Constructor"
    ''' <summary>
    ''' Erzeugt eine neue Instanz der Klasse UpdateEventArgs.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Erzeugt eine neue Instanz der Klasse UpdateEventArgs.
    ''' </summary>
    ''' <param name="result">Information ob eine neue Version verfügbar ist.</param>
    Public Sub New(ByVal result As UpdateSearchResult)
        MyBase.New()
        ' Release stays Nothing until a caller sets it.
        Me.SearchResult = result
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Die neue Version.
    ''' </summary>
    Public Property Release As Release

    ''' <summary>
    ''' Gibt an ob eine neue Version der Anwendung verfügbar ist.
    ''' </summary>
    Public Property SearchResult As UpdateSearchResult
#End Region
End Class

#End Region

#Region "Type converter"
Public Class VersionConverter
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
        ' These entries only fill the drop-down in a property grid. Because
        ' GetStandardValuesExclusive returns False, any other text, such as a full version
        ' number, can still be typed.
        Dim values() As String = New String() {"System", "File", "1.0.0.0"}
        Return New StandardValuesCollection(values)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return False
    End Function
End Class

Public Class IgnoredVersionConverter
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
        ' Same pattern as VersionConverter: "None" and the sample version are suggestions
        ' only, and free input stays allowed.
        Dim values() As String = New String() {"None", "1.0.0.0"}
        Return New StandardValuesCollection(values)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return False
    End Function
End Class
#End Region
