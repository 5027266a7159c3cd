Imports System.Drawing.Drawing2D
''' <summary>
''' Off-screen bitmap. Draw on it through Store, then copy it to a control with Paint.
''' </summary>
Public Class GraphicsDoubleBuffer
    ' See below for explanation

    Public Sub New(ByVal CanvasWidth As Integer, ByVal CanvasHeight As Integer)
        Me.P_Canvas = New Bitmap(CanvasWidth, CanvasHeight)
    End Sub

    Private P_Canvas As Bitmap

    Public Property Canvas() As Bitmap
        Get
            Return P_Canvas
        End Get
        Set(ByVal value As Bitmap)
            Me.P_Canvas = value
        End Set
    End Property

    ''' <summary>
    ''' Each call creates a new Graphics, which the caller must dispose.
    ''' </summary>
    Public Function Store() As Graphics
        Return Graphics.FromImage(Me.P_Canvas)
    End Function

    ''' <summary>
    ''' Where is late-bound. Any object whose CreateGraphics returns a Graphics works, and anything
    ''' else fails at run time. The bitmap is drawn unscaled at 0,0, so whatever lies beyond the
    ''' target is clipped.
    ''' </summary>
    Public Sub Paint(ByVal Where As Object)
        Dim G As System.Drawing.Graphics
        G = CType(Where.CreateGraphics(), System.Drawing.Graphics)
        G.SmoothingMode = SmoothingMode.None
        Dim G2 As System.Drawing.Graphics = Graphics.FromImage(Me.P_Canvas)
        G2.SmoothingMode = SmoothingMode.None
        G.DrawImage(Me.P_Canvas, 0, 0)
        G.Dispose()
        G2.Dispose()
    End Sub

    ''' <summary>
    ''' Disposes whichever bitmap Canvas holds now, including one assigned through the property.
    ''' </summary>
    Public Sub Dispose()
        Me.P_Canvas.Dispose()
    End Sub

End Class
'***************************************************************************************************************
'
'Example of adding double buffering to any component:
'
'Add this class to your project.
'
'In the Paint Handler:
'   create a new instance of the buffer
'   call the .Store function which returns your buffer's canvas
'   draw on the canvas
'   call Paint with the "Me" parameter for that component where you want to dump the buffer
'   call Dispose on the buffer to tidy up
'
'Writing controls with this code in mind should marginalise flickering even by draging.
'
'***************************************************************************************************************
