Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("myWorkTimer2013.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Digit_ImageImportSize() As String
            Get
                Return ResourceManager.GetString("Digit_ImageImportSize", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Digit_ImagePos() As String
            Get
                Return ResourceManager.GetString("Digit_ImagePos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Digit_ImageSizeLarge() As String
            Get
                Return ResourceManager.GetString("Digit_ImageSizeLarge", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Digit_ImageSizeMedium() As String
            Get
                Return ResourceManager.GetString("Digit_ImageSizeMedium", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Digit_ImageSizeSmall() As String
            Get
                Return ResourceManager.GetString("Digit_ImageSizeSmall", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Digit_LegendSplitSize() As String
            Get
                Return ResourceManager.GetString("Digit_LegendSplitSize", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Digit_SymbolPos() As String
            Get
                Return ResourceManager.GetString("Digit_SymbolPos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DigitButton() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DigitButton", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DigitGreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DigitGreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DigitLegend() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DigitLegend", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DigitRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DigitRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DigitSymbol() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DigitSymbol", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DigitYellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DigitYellow", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property IcoStatus_blue() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatus_blue", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatus_green() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatus_green", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatus_red() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatus_red", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatus_yellow() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatus_yellow", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusBell_green() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusBell_green", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusBell_grey() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusBell_grey", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusBell_red() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusBell_red", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusBell_yellow() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusBell_yellow", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusLED_blue() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusLED_blue", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusLED_green() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusLED_green", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusLED_grey() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusLED_grey", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusLED_red() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusLED_red", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoStatusLED_yellow() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoStatusLED_yellow", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property IcoSymbol_gear() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoSymbol_gear", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PicIStatusLED_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PicIStatusLED_yellow", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PicStatusLED_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PicStatusLED_green", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PicStatusLED_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PicStatusLED_red", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Round_ImageImportSize() As String
            Get
                Return ResourceManager.GetString("Round_ImageImportSize", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Round_ImagePos() As String
            Get
                Return ResourceManager.GetString("Round_ImagePos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Round_ImageSizeLarge() As String
            Get
                Return ResourceManager.GetString("Round_ImageSizeLarge", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Round_ImageSizeMedium() As String
            Get
                Return ResourceManager.GetString("Round_ImageSizeMedium", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Round_ImageSizeSmall() As String
            Get
                Return ResourceManager.GetString("Round_ImageSizeSmall", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Round_LegendSplitSize() As String
            Get
                Return ResourceManager.GetString("Round_LegendSplitSize", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ^ ähnelt.
        '''</summary>
        Friend ReadOnly Property Round_SymbolPos() As String
            Get
                Return ResourceManager.GetString("Round_SymbolPos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RoundButton() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RoundButton", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RoundGreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RoundGreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RoundLegend() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RoundLegend", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RoundRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RoundRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RoundSymbol() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RoundSymbol", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RoundYellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RoundYellow", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StartLogoTrans() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("StartLogoTrans", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
