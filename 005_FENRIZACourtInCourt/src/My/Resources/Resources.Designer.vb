' My.Resources of the in-court window: the images that its forms and controls read (blank placeholders).
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("FENRIZA.Court.InCourt.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function GetBitmap(ByVal name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property Add_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Add_16")
            End Get
        End Property

        Friend ReadOnly Property Add_32() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Add_32")
            End Get
        End Property

        Friend ReadOnly Property ArrowLeft_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("ArrowLeft_16")
            End Get
        End Property

        Friend ReadOnly Property ArrowLeft_32() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("ArrowLeft_32")
            End Get
        End Property

        Friend ReadOnly Property ArrowRight_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("ArrowRight_16")
            End Get
        End Property

        Friend ReadOnly Property ArrowRight_32() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("ArrowRight_32")
            End Get
        End Property

        Friend ReadOnly Property Arrow_Down() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Arrow_Down")
            End Get
        End Property

        Friend ReadOnly Property Arrow_Up() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Arrow_Up")
            End Get
        End Property

        Friend ReadOnly Property Arrow_Up_24() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Arrow_Up_24")
            End Get
        End Property

        Friend ReadOnly Property ButtonBackgroundRounded1() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("ButtonBackgroundRounded1")
            End Get
        End Property

        Friend ReadOnly Property ButtonBackgroundSelectedRounded() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("ButtonBackgroundSelectedRounded")
            End Get
        End Property

        Friend ReadOnly Property Calculator() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Calculator")
            End Get
        End Property

        Friend ReadOnly Property Calculator_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Calculator_16")
            End Get
        End Property

        Friend ReadOnly Property Calendar_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Calendar_16")
            End Get
        End Property

        Friend ReadOnly Property Calendar_32() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Calendar_32")
            End Get
        End Property

        Friend ReadOnly Property Check2_24() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Check2_24")
            End Get
        End Property

        Friend ReadOnly Property Check_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Check_16")
            End Get
        End Property

        Friend ReadOnly Property Commit() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Commit")
            End Get
        End Property

        Friend ReadOnly Property Commit_disabled() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Commit_disabled")
            End Get
        End Property

        Friend ReadOnly Property Delete_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Delete_16")
            End Get
        End Property

        Friend ReadOnly Property Delete_32() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Delete_32")
            End Get
        End Property

        Friend ReadOnly Property DocumentCheck_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("DocumentCheck_16")
            End Get
        End Property

        Friend ReadOnly Property Document_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Document_16")
            End Get
        End Property

        Friend ReadOnly Property Document_Check_32() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Document_Check_32")
            End Get
        End Property

        Friend ReadOnly Property Edit_Pen_16() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Edit_Pen_16")
            End Get
        End Property

        Friend ReadOnly Property Edit_Pen_32() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Edit_Pen_32")
            End Get
        End Property

        Friend ReadOnly Property Menu_24() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Menu_24")
            End Get
        End Property

        Friend ReadOnly Property Pause() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Pause")
            End Get
        End Property

        Friend ReadOnly Property Pause_disabled() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Pause_disabled")
            End Get
        End Property

        Friend ReadOnly Property Record() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Record")
            End Get
        End Property

        Friend ReadOnly Property Record_disabled() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("Record_disabled")
            End Get
        End Property

        Friend ReadOnly Property UndoChanges_disabled() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("UndoChanges_disabled")
            End Get
        End Property

        Friend ReadOnly Property UndoStep2() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("UndoStep2")
            End Get
        End Property

    End Module

End Namespace
