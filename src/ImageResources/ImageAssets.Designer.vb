Option Strict On
Option Explicit On

Imports System

Namespace ImageResources
    
    '''<summary>
    '''  用於查詢當地語系化字串等的強型別資源類別
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module ImageAssets
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCultureInfo As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  傳回這個類別使用的快取的 ResourceManager 執行個體。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(FontResources.FontCatalog.RkEceq4fSV(0), GetType(ImageAssets).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  覆寫目前執行緒的 CurrentUICulture 屬性 (所用對象是所有
        '''  使用這個強型別資源類別的資源查閱)。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property ResourceCulture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCultureInfo
            End Get
            Set
                resourceCultureInfo = value
            End Set
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(46), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(66), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(94), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(106), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(140), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(174), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(186), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(202), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property NumberBadge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(218), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(228), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(240), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(256), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 System.Byte[] 的資源。
        '''</summary>
        Friend ReadOnly Property ResourceBytes01() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(280), resourceCultureInfo)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 &lt;Param Name=&quot;Addr&quot; Value=&quot;%USER%&quot;/&gt;
        '''  ,
        '''  &lt;Param Name=&quot;Port&quot; Value=&quot;1&quot;/&gt;
        '''  ,
        '''  &lt;Param Name=&quot;TimeOut&quot; Value=&quot;1500&quot;/&gt;
        '''  ,
        '''  &lt;Pa [資源字串以 '\'字元開頭的檔案未顯示]
        '''</summary>
        Friend ReadOnly Property ResourceString01() As String
            Get
                Return ResourceManager.GetString(FontResources.FontCatalog.RkEceq4fSV(326), resourceCultureInfo)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(346), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(380), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(418), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(434), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(476), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(504), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap19() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(536), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(560), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(574), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap22() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(596), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap23() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(630), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(664), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(704), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(732), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(764), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap28() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(788), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap29() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(804), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(816), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(860), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(890), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap33() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(918), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(940), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap35() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(952), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(980), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap37() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1004), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1028), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap39() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1052), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1078), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property PicPasteToCell() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1098), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap41() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1130), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1158), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap43() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1184), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap44() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1216), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap45() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1244), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap46() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1274), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap47() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1300), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1332), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap49() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1360), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap50() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1402), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap51() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1432), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap52() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1442), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap53() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1452), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap54() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1462), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap55() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1480), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap56() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1512), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1522), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap58() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1534), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1552), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1582), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap61() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1608), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap62() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1632), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap63() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1664), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1688), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap65() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1712), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap66() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1742), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap67() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1752), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1776), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 System.Byte[] 的資源。
        '''</summary>
        Friend ReadOnly Property ResourceBytes02() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1802), resourceCultureInfo)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap69() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1826), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap70() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1838), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap71() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1856), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的資源。
        '''</summary>
        Friend ReadOnly Property Bitmap72() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(FontResources.FontCatalog.RkEceq4fSV(1874), resourceCultureInfo)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
