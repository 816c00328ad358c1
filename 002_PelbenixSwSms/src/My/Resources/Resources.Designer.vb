Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Pelbenix.Sw.Sms.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property archive_server() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("archive_server", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property Barcode() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Barcode", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_0_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_0_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_0_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_0_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_0_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_0_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_0_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_0_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_1_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_1_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_1_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_1_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_1_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_1_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_1_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_1_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_2_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_2_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_2_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_2_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_2_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_2_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_2_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_2_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_3_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_3_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_3_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_3_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_3_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_3_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_3_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_3_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_4_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_4_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_4_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_4_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_4_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_4_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_4_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_4_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_5_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_5_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_5_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_5_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_5_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_5_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_5_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_5_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_6_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_6_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_6_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_6_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_6_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_6_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_6_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_6_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_7_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_7_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_7_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_7_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_7_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_7_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_7_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_7_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_8_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_8_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_8_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_8_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_8_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_8_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_8_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_8_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_9_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_9_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_9_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_9_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_9_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_9_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_9_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_9_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_A_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_A_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_A_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_A_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_A_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_A_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_A_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_A_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Ampersound_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Ampersound_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Ampersound_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Ampersound_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_B_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_B_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_B_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_B_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_B_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_B_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_B_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_B_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Backslash1_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Backslash1_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Backslash1_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Backslash1_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Backslash2_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Backslash2_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Backslash2_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Backslash2_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_C_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_C_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_C_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_C_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_C_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_C_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_C_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_C_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Colon_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Colon_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Colon_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Colon_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Comma_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Comma_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Comma_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Comma_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_D_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_D_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_D_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_D_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_D_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_D_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_D_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_D_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Dollar_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Dollar_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Dollar_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Dollar_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_E_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_E_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_E_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_E_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_E_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_E_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_E_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_E_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_F_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_F_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_F_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_F_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_F_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_F_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_F_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_F_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_G_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_G_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_G_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_G_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_G_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_G_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_G_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_G_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_H_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_H_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_H_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_H_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_H_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_H_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_H_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_H_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_I_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_I_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_I_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_I_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_I_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_I_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_I_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_I_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_J_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_J_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_J_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_J_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_J_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_J_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_J_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_J_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_K_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_K_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_K_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_K_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_K_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_K_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_K_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_K_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_L_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_L_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_L_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_L_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_L_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_L_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_L_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_L_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_LBracket_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_LBracket_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_LBracket_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_LBracket_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_M_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_M_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_M_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_M_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_M_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_M_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_M_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_M_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Minus_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Minus_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Minus_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Minus_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_N_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_N_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_N_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_N_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_N_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_N_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_N_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_N_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_O_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_O_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_O_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_O_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_O_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_O_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_O_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_O_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_P_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_P_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_P_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_P_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_P_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_P_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_P_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_P_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Percent_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Percent_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Percent_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Percent_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Plus_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Plus_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Plus_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Plus_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Point_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Point_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Point_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Point_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Q_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Q_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Q_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Q_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Q_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Q_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Q_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Q_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Question_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Question_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Question_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Question_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_R_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_R_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_R_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_R_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_R_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_R_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_R_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_R_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_RBracket_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_RBracket_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_RBracket_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_RBracket_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_S_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_S_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_S_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_S_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_S_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_S_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_S_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_S_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Sharp_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Sharp_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Sharp_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Sharp_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Space_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Space_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Space_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Space_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Space_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Space_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Char_Space_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Char_Space_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Star_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Star_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Star_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Star_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_T_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_T_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_T_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_T_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_T_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_T_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_T_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_T_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_U_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_U_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_U_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_U_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_U_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_U_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_U_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_U_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_V_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_V_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_V_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_V_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_V_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_V_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_V_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_V_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_W_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_W_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_W_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_W_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_W_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_W_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_W_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_W_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_X_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_X_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_X_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_X_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_X_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_X_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_X_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_X_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Y_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Y_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Y_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Y_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Y_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Y_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Y_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Y_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Z_DH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Z_DH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Z_DW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Z_DW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Z_DWH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Z_DWH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property char_Z_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("char_Z_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property server_network() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("server_network", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
