Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("iDumpPro.Resources", GetType(Resources).Assembly)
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
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _0small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_0small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _1small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _2small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _3small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _4Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _5small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("5small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _error() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("error", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _Select() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Select", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property a_M4a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_M4a", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property a_M4v() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_M4v", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property a_Mp2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_Mp2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property a_Mp4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_Mp4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property a_Mpeg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_Mpeg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property a_Wav() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a_Wav", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property acc() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("acc", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AQUA_ICONS_DRIVE_AUDIO_CD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AQUA_ICONS_DRIVE_AUDIO_CD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Audio_aiff() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Audio_aiff", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Audio_mp3() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Audio_mp3", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Audio_ogg() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Audio_ogg", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Audio_wav() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Audio_wav", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Audio_wma() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Audio_wma", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Audio_wma_2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Audio_wma_2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CDcover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDcover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property document_type_avi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("document_type_avi", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property document_type_mkv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("document_type_mkv", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property document_type_wmv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("document_type_wmv", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Earth() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Earth", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Earth_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Earth_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property error_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("error_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property WellaVanLogoButton() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WellaVanLogoButton", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_aac() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_aac", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_aac1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_aac1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_acc() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_acc", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_acc1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_acc1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_aiff() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_aiff", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_aiff1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_aiff1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_au() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_au", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_au1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_au1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_blank() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_blank", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_blank1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_blank1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_caf() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_caf", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_caf1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_caf1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_flac() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_flac", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_flac1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_flac1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_ircam() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_ircam", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_ircam1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_ircam1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_m4a() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_m4a", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_m4a1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_m4a1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_mov() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_mov", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_mov1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_mov1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_mp3() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_mp3", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_mp31() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_mp31", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property f_mp4() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("f_mp4", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property f_mp41() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("f_mp41", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_nist() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_nist", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_nist1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_nist1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_ogg() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_ogg", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_ogg1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_ogg1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_paf() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_paf", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_paf1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_paf1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_pvf() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_pvf", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_pvf1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_pvf1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_raw() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_raw", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_raw1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_raw1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_svx() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_svx", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_svx1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_svx1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_voc() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_voc", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_voc1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_voc1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_w64() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_w64", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_w641() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_w641", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_wav() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_wav", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_wav1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_wav1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_wma() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_wma", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property F_wma1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("F_wma1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property File_Extension_M4a() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("File_Extension_M4a", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property File_html_alt() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("File_html-alt", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property File_txt() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("File_txt", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property flag__fre() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag__fre", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property flag__gb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag__gb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property flag_de() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_de", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Flag_spain() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Flag_spain", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Flag_spain1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Flag_spain1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_aac() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_aac", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_aac1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_aac1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_acc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_acc", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_aiff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_aiff", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_au() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_au", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_blank() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_blank", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_blank1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_blank1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_caf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_caf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_flac() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_flac", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_ircam() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_ircam", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_m4a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_m4a", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_mov() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_mov", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_mov1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_mov1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_mp3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_mp3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_mp31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_mp31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_mp4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_mp4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_mp41() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_mp41", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_nist() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_nist", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_ogg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_ogg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_paf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_paf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_pvf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_pvf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_raw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_raw", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_svx() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_svx", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_voc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_voc", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_w64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_w64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_wav() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_wav", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_wav1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_wav1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property g_wma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("g_wma", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Home() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Home", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Home_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Home_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property iDumpPro4() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("iDumpPro4", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iDumpTitle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDumpTitle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iDumpTitle_pro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDumpTitle_pro", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Image_png() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Image_png", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iPod_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPod_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iPod2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPod2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Symbol).
        '''</summary>
        Friend ReadOnly Property iTunes() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("iTunes", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property iTunesMobileDevice() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("iTunesMobileDevice", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Lightning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lightning", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Lightning_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lightning_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property m4a() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("m4a", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property m4a1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("m4a1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property m4a2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m4a2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property mp3() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("mp3", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Music_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Music_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Music_blue1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Music_blue1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Music1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Music1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rating_01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rating_01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rating_02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rating_02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rating_03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rating_03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rating_04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rating_04", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rating_05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rating_05", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rating1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rating1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Restore_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Restore_48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_hoverB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_hoverB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_Normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_Normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_Normal1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_Normal1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_normalB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_normalB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_pressed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_pressed1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_pressed1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_pressed2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_pressed2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property search_clear_pressedB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_clear_pressedB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Select_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Select_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SelectAll() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectAll", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SelectAll_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectAll_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property static_progress() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("static_progress", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Text_document() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Text_document", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Video_Camera() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Video_Camera", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Video_Camera_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Video_Camera_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Video_movie() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Video_movie", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property wav() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("wav", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Xion_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Xion_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Xion2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Xion2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property str_ClassMethod40() As String
            Get
                Return ResourceManager.GetString("str_ClassMethod40", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_CopyOniPod4() As String
            Get
                Return ResourceManager.GetString("str_CopyOniPod4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_CopyOniPod5() As String
            Get
                Return ResourceManager.GetString("str_CopyOniPod5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_GrabCd17() As String
            Get
                Return ResourceManager.GetString("str_GrabCd17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_InstallingLower1() As String
            Get
                Return ResourceManager.GetString("str_InstallingLower1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_btnCANCEL() As String
            Get
                Return ResourceManager.GetString("str_btnCANCEL", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy002() As String
            Get
                Return ResourceManager.GetString("str_cpy002", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy003() As String
            Get
                Return ResourceManager.GetString("str_cpy003", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy004() As String
            Get
                Return ResourceManager.GetString("str_cpy004", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy006() As String
            Get
                Return ResourceManager.GetString("str_cpy006", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy007() As String
            Get
                Return ResourceManager.GetString("str_cpy007", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy008() As String
            Get
                Return ResourceManager.GetString("str_cpy008", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy009() As String
            Get
                Return ResourceManager.GetString("str_cpy009", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy010() As String
            Get
                Return ResourceManager.GetString("str_cpy010", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy011() As String
            Get
                Return ResourceManager.GetString("str_cpy011", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy012() As String
            Get
                Return ResourceManager.GetString("str_cpy012", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy013() As String
            Get
                Return ResourceManager.GetString("str_cpy013", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy014() As String
            Get
                Return ResourceManager.GetString("str_cpy014", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy015() As String
            Get
                Return ResourceManager.GetString("str_cpy015", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy016() As String
            Get
                Return ResourceManager.GetString("str_cpy016", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy017() As String
            Get
                Return ResourceManager.GetString("str_cpy017", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy018() As String
            Get
                Return ResourceManager.GetString("str_cpy018", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy019() As String
            Get
                Return ResourceManager.GetString("str_cpy019", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy020() As String
            Get
                Return ResourceManager.GetString("str_cpy020", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy021() As String
            Get
                Return ResourceManager.GetString("str_cpy021", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy022() As String
            Get
                Return ResourceManager.GetString("str_cpy022", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy023() As String
            Get
                Return ResourceManager.GetString("str_cpy023", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy024() As String
            Get
                Return ResourceManager.GetString("str_cpy024", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy025() As String
            Get
                Return ResourceManager.GetString("str_cpy025", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy026() As String
            Get
                Return ResourceManager.GetString("str_cpy026", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy027() As String
            Get
                Return ResourceManager.GetString("str_cpy027", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy028() As String
            Get
                Return ResourceManager.GetString("str_cpy028", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy029() As String
            Get
                Return ResourceManager.GetString("str_cpy029", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy030() As String
            Get
                Return ResourceManager.GetString("str_cpy030", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy031() As String
            Get
                Return ResourceManager.GetString("str_cpy031", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy032() As String
            Get
                Return ResourceManager.GetString("str_cpy032", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy033() As String
            Get
                Return ResourceManager.GetString("str_cpy033", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy034() As String
            Get
                Return ResourceManager.GetString("str_cpy034", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy035() As String
            Get
                Return ResourceManager.GetString("str_cpy035", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy036() As String
            Get
                Return ResourceManager.GetString("str_cpy036", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy037() As String
            Get
                Return ResourceManager.GetString("str_cpy037", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy038() As String
            Get
                Return ResourceManager.GetString("str_cpy038", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy039() As String
            Get
                Return ResourceManager.GetString("str_cpy039", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy040() As String
            Get
                Return ResourceManager.GetString("str_cpy040", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy041() As String
            Get
                Return ResourceManager.GetString("str_cpy041", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy042() As String
            Get
                Return ResourceManager.GetString("str_cpy042", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy043() As String
            Get
                Return ResourceManager.GetString("str_cpy043", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy044() As String
            Get
                Return ResourceManager.GetString("str_cpy044", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy045() As String
            Get
                Return ResourceManager.GetString("str_cpy045", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy046() As String
            Get
                Return ResourceManager.GetString("str_cpy046", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy047() As String
            Get
                Return ResourceManager.GetString("str_cpy047", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy048() As String
            Get
                Return ResourceManager.GetString("str_cpy048", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy049() As String
            Get
                Return ResourceManager.GetString("str_cpy049", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy050() As String
            Get
                Return ResourceManager.GetString("str_cpy050", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy051() As String
            Get
                Return ResourceManager.GetString("str_cpy051", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy052() As String
            Get
                Return ResourceManager.GetString("str_cpy052", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy053() As String
            Get
                Return ResourceManager.GetString("str_cpy053", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy054() As String
            Get
                Return ResourceManager.GetString("str_cpy054", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy055() As String
            Get
                Return ResourceManager.GetString("str_cpy055", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy056() As String
            Get
                Return ResourceManager.GetString("str_cpy056", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy057() As String
            Get
                Return ResourceManager.GetString("str_cpy057", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy058() As String
            Get
                Return ResourceManager.GetString("str_cpy058", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy059() As String
            Get
                Return ResourceManager.GetString("str_cpy059", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy060() As String
            Get
                Return ResourceManager.GetString("str_cpy060", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy061() As String
            Get
                Return ResourceManager.GetString("str_cpy061", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy062() As String
            Get
                Return ResourceManager.GetString("str_cpy062", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy063() As String
            Get
                Return ResourceManager.GetString("str_cpy063", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy064() As String
            Get
                Return ResourceManager.GetString("str_cpy064", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy065() As String
            Get
                Return ResourceManager.GetString("str_cpy065", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy066() As String
            Get
                Return ResourceManager.GetString("str_cpy066", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy067() As String
            Get
                Return ResourceManager.GetString("str_cpy067", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy068() As String
            Get
                Return ResourceManager.GetString("str_cpy068", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy069() As String
            Get
                Return ResourceManager.GetString("str_cpy069", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy070() As String
            Get
                Return ResourceManager.GetString("str_cpy070", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy071() As String
            Get
                Return ResourceManager.GetString("str_cpy071", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy072() As String
            Get
                Return ResourceManager.GetString("str_cpy072", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy073() As String
            Get
                Return ResourceManager.GetString("str_cpy073", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy074() As String
            Get
                Return ResourceManager.GetString("str_cpy074", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy075() As String
            Get
                Return ResourceManager.GetString("str_cpy075", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy076() As String
            Get
                Return ResourceManager.GetString("str_cpy076", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy077() As String
            Get
                Return ResourceManager.GetString("str_cpy077", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy078() As String
            Get
                Return ResourceManager.GetString("str_cpy078", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy079() As String
            Get
                Return ResourceManager.GetString("str_cpy079", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy080() As String
            Get
                Return ResourceManager.GetString("str_cpy080", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy081() As String
            Get
                Return ResourceManager.GetString("str_cpy081", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy082() As String
            Get
                Return ResourceManager.GetString("str_cpy082", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy083() As String
            Get
                Return ResourceManager.GetString("str_cpy083", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy084() As String
            Get
                Return ResourceManager.GetString("str_cpy084", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy085() As String
            Get
                Return ResourceManager.GetString("str_cpy085", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy086() As String
            Get
                Return ResourceManager.GetString("str_cpy086", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy087() As String
            Get
                Return ResourceManager.GetString("str_cpy087", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy088() As String
            Get
                Return ResourceManager.GetString("str_cpy088", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy089() As String
            Get
                Return ResourceManager.GetString("str_cpy089", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy090() As String
            Get
                Return ResourceManager.GetString("str_cpy090", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_cpy091() As String
            Get
                Return ResourceManager.GetString("str_cpy091", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_iPodNoAssign() As String
            Get
                Return ResourceManager.GetString("str_iPodNoAssign", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_userCOLUMN19() As String
            Get
                Return ResourceManager.GetString("str_userCOLUMN19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str_userCOLUMN23() As String
            Get
                Return ResourceManager.GetString("str_userCOLUMN23", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
