' The project's resources as My.Resources.Resources: the toolbar and button images that its
' screens read (blank placeholders in Resources.resx).
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("FENRIZA.Court.CivilTraffic.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Add_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Calendar_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Calendar_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Charge_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Charge_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Citation_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Citation_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Citation_Add_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Citation_Add_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Citation_Delete_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Citation_Delete_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Document_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Document_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Documents_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Documents_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit_Pen_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit_Pen_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fit_to_Height() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fit_to_Height", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fit_to_Size() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fit_to_Size", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fit_to_Width() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fit_to_Width", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Folder_Documents_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Folder_Documents_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Down_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Down_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_First_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_First_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Last_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Last_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Next_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Next_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Previous_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Previous_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Blue_Up_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Blue_Up_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Play_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Play_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Printer_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Printer_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rename() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rename", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rotate90_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rotate90_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rotate_90_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rotate_90_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Refresh_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Refresh_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Window_Search_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Window_Search_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blue_line() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_line", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property findcitation_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("findcitation_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flash_progress() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("flash_progress", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property party_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("party_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property party_judge_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("party_judge_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
