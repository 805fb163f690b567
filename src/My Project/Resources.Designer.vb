'------------------------------------------------------------------------------
' 強型別資源類別，如同 Visual Studio 為 My Project\Resources.resx 所產生。
'------------------------------------------------------------------------------
Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LabPrintNet.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property 通常已經核准之傳票不可修改您確定仍然要修改嗎() As String
            Get
                Return ResourceManager.GetString("通常已經核准之傳票不可修改您確定仍然要修改嗎", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property 已核准之傳票不可修改請洽總監督() As String
            Get
                Return ResourceManager.GetString("已核准之傳票不可修改請洽總監督", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property 本筆傳票已經核准了是否再申請取消核准() As String
            Get
                Return ResourceManager.GetString("本筆傳票已經核准了是否再申請取消核准", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property 會計傳票() As String
            Get
                Return ResourceManager.GetString("會計傳票", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property 待核准() As String
            Get
                Return ResourceManager.GetString("待核准", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property 貸() As String
            Get
                Return ResourceManager.GetString("貸", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property 借() As String
            Get
                Return ResourceManager.GetString("借", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property copy_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add_321() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add_321", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Applications() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Applications", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property trash_321() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("trash_321", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property undo_321() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("undo_321", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_backc_323() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_backc_323", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_back_322b() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_back_322b", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_mail() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_mail", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property applications_321() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("applications_321", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property home_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("home_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
