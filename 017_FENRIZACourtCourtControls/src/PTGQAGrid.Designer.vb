Partial Class PTGQAGrid
    Inherits C1.Win.C1FlexGrid.C1FlexGrid

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Me.SourceObjects IsNot Nothing Then
            'Dont use foreach to iterate our delete loop, the collection of events can change underneath the enumerator and cause an error

            For lIndex = SourceObjects.Count - 1 To 0 Step -1
                Dim oClassObject As Object = SourceObjects(lIndex)
                If oClassObject IsNot Nothing AndAlso TypeOf oClassObject Is System.ComponentModel.INotifyPropertyChanged Then
                    ' can't handle the removal so reset the changed property
                    RemoveHandler DirectCast(oClassObject, System.ComponentModel.INotifyPropertyChanged).PropertyChanged, AddressOf PropertyChangedEventHandler
                End If
            Next
            Me.SourceObjects.Clear()
        End If

        If disposing Then Me.ClearGrid()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeComponent()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        '
        'PTGQAGrid
        '
        Me.AutoResize = True
        Me.Rows.DefaultSize = 19
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
