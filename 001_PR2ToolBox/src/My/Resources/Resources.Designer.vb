Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PR2ToolBox.Resources", GetType(Resources).Assembly)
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
        Friend ReadOnly Property bmpDEMO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpDEMO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpDEMO_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpDEMO_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpDEMO_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpDEMO_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpLOGO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpLOGO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpMACRO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpMACRO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpMACRO_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpMACRO_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpMACRO_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpMACRO_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpMAINT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpMAINT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpMAINT_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpMAINT_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpMICR_FW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpMICR_FW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpMICR_FW_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpMICR_FW_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpMICR_FW_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpMICR_FW_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRG_MANUAL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRG_MANUAL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRG_MANUAL_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRG_MANUAL_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRG_MANUAL_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRG_MANUAL_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRINTER_FW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRINTER_FW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRINTER_FW_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRINTER_FW_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRINTER_FW_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRINTER_FW_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRINTER_PORT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRINTER_PORT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRINTER_PORT_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRINTER_PORT_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpPRINTER_PORT_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpPRINTER_PORT_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpRES_KIT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpRES_KIT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpRES_KIT_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpRES_KIT_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpRES_KIT_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpRES_KIT_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSCAN_PRG_MAN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSCAN_PRG_MAN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSCAN_PRG_MAN_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSCAN_PRG_MAN_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSCAN_PRG_MAN_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSCAN_PRG_MAN_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSCAN_TO_FILE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSCAN_TO_FILE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSCAN_TO_FILE_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSCAN_TO_FILE_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSCAN_TO_FILE_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSCAN_TO_FILE_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSETUP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSETUP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSETUP_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSETUP_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpSETUP_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpSETUP_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpUSER_MANUAL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpUSER_MANUAL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpUSER_MANUAL_GRAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpUSER_MANUAL_GRAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bmpUSER_MANUAL_SEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bmpUSER_MANUAL_SEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
