Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CutToKey.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Remplace la propriété CurrentUICulture du thread actuel pour toutes
        '''  les recherches de ressources à l'aide de cette classe de ressource fortement typée.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property AddDir() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AddDir", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Aucun0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Aucun0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property DelDir() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DelDir", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.String.
        '''</summary>
        Friend ReadOnly Property ReadMe() As String
            Get
                Return ResourceManager.GetString("ReadMe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property RmvDir() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RmvDir", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan14", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan15", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan17", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan19() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan19", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Scan9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scan9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
       Friend ReadOnly Property Wait9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wait9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
