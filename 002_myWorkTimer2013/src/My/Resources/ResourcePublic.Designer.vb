Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class ResourcePublic

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("myWorkTimer2013.ResourcePublic", GetType(ResourcePublic).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property AskStartPersonalText() As String
            Get
                Return ResourceManager.GetString("AskStartPersonalText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AskStartPersonalTitle() As String
            Get
                Return ResourceManager.GetString("AskStartPersonalTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AskStartTimeText() As String
            Get
                Return ResourceManager.GetString("AskStartTimeText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AskStartTimeTitle() As String
            Get
                Return ResourceManager.GetString("AskStartTimeTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HelpFile() As String
            Get
                Return ResourceManager.GetString("HelpFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoDirFound() As String
            Get
                Return ResourceManager.GetString("NoDirFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoUpdateAvailable() As String
            Get
                Return ResourceManager.GetString("NoUpdateAvailable", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
