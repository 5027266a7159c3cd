' My.Resources of the court controls: blank placeholders for the images and icons that the files read.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("FENRIZA.Court.CourtControls.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Arrow_Left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Left"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Right"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Check_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Check_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FittoHeight_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FittoHeight_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FittoSize_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FittoSize_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FittoWidth_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FittoWidth_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Down_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Down_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Next_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Next_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Previous_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Previous_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Up_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Up_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rotate90_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rotate90_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rotate_90_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rotate_90_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blank_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blank_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Information"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QA_Header() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("QA_Header"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Restricted() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Restricted"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Refresh_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Refresh_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Refresh_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Refresh_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Window_Search_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Window_Search_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _Error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Error"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property charges_clear_sentencing_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("charges_clear_sentencing_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Error() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Symbol_Error"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Information() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Symbol_Information"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Restricted() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Symbol_Restricted"), System.Drawing.Icon)
            End Get
        End Property

    End Module

End Namespace
