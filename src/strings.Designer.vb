Option Strict On
Option Explicit On



'''<summary>
'''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
Friend Class strings

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LMSimpleButton.strings", GetType(strings).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Remplace la propriété CurrentUICulture du thread actuel pour toutes
    '''  les recherches de ressources à l'aide de cette classe de ressource fortement typée.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    '''<summary>
    '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property ImageDraw() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ImageDraw", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property ImageThumbnail() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ImageThumbnail", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Simple Button.
    '''</summary>
    Friend Shared ReadOnly Property RES_ABRVNAME() As String
        Get
            Return ResourceManager.GetString("RES_ABRVNAME", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à AUTO.
    '''</summary>
    Friend Shared ReadOnly Property RES_AUTO() As String
        Get
            Return ResourceManager.GetString("RES_AUTO", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Grand.
    '''</summary>
    Friend Shared ReadOnly Property RES_BIG() As String
        Get
            Return ResourceManager.GetString("RES_BIG", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Bas.
    '''</summary>
    Friend Shared ReadOnly Property RES_BOTTOM() As String
        Get
            Return ResourceManager.GetString("RES_BOTTOM", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Personnalisé.
    '''</summary>
    Friend Shared ReadOnly Property RES_CUSTOM() As String
        Get
            Return ResourceManager.GetString("RES_CUSTOM", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à AUCUN TEXTE.
    '''</summary>
    Friend Shared ReadOnly Property RES_NO_TEXT() As String
        Get
            Return ResourceManager.GetString("RES_NO_TEXT", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Normal.
    '''</summary>
    Friend Shared ReadOnly Property RES_NORMAL() As String
        Get
            Return ResourceManager.GetString("RES_NORMAL", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Petit.
    '''</summary>
    Friend Shared ReadOnly Property RES_SMALL() As String
        Get
            Return ResourceManager.GetString("RES_SMALL", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Haut.
    '''</summary>
    Friend Shared ReadOnly Property RES_TOP() As String
        Get
            Return ResourceManager.GetString("RES_TOP", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Très grand.
    '''</summary>
    Friend Shared ReadOnly Property RES_VERY_BIG() As String
        Get
            Return ResourceManager.GetString("RES_VERY_BIG", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Recherche une chaîne localisée semblable à Très petit.
    '''</summary>
    Friend Shared ReadOnly Property RES_VERY_SMALL() As String
        Get
            Return ResourceManager.GetString("RES_VERY_SMALL", resourceCulture)
        End Get
    End Property
End Class
