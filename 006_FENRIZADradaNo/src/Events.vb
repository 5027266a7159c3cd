Public Class Events

    ''' <summary>
    ''' Says what a context menu was requested for and where to show it. RequestString and
    ''' ParentObject are not set by the constructor, so they start as an empty string and Nothing.
    ''' </summary>
    Public Class ContextMenuRequestedEventArgs
#Region "delcarations"
        Protected _RequestObject As Object = Nothing
        Protected _RequestString As String = String.Empty
        Protected _DisplayPoint As System.Drawing.Point = System.Drawing.Point.Empty
        Protected _ParentObject As Object = Nothing
#End Region
#Region "methods"
        ''' <summary>
        ''' Argument class for the ContextMenuRequested event
        '''	to pass the requested object and the point of the request. 
        ''' </summary>

        Public Sub New(ByVal pRequestedObject As Object, ByVal pPoint As System.Drawing.Point)
            ' RequestObject is fixed here. Handlers can change only the other properties.
            Me._RequestObject = pRequestedObject
            Me._DisplayPoint = pPoint

        End Sub

#End Region
#Region "properties"

        ''' <summary>
        ''' gets the requested object
        ''' </summary>
        Public ReadOnly Property RequestObject() As Object
            Get
                Return Me._RequestObject
            End Get
        End Property

        ''' <summary>
        ''' Gets/Sets the parent object - for use in passing between workpane functions.
        ''' </summary>
        Public Property ParentObject() As Object
            Get
                Return Me._ParentObject
            End Get
            Set(ByVal value As Object)
                Me._ParentObject = value
            End Set
        End Property
        ''' <summary>
        ''' Gets/Sets a text string for the object
        ''' </summary>
        Public Property RequestString() As String
            Get
                Return Me._RequestString
            End Get
            Set(ByVal value As String)
                Me._RequestString = value
            End Set
        End Property

        ''' <summary>
        ''' gets or sets the display point 
        ''' </summary>
        Public Property DisplayPoint() As System.Drawing.Point
            Get
                ' Point is a structure, so changing X on the returned value does not alter the
                ' stored point. Assign a whole new Point instead.
                Return Me._DisplayPoint
            End Get
            Set(ByVal value As System.Drawing.Point)
                Me._DisplayPoint = value
            End Set
        End Property

#End Region

    End Class

End Class
