' Fills the form with one label per Color-typed property of the Infragistics Office2007ColorTable
' type. Each label shows the property's display name on that property's value from the shared
' Colors instance.
Imports System.ComponentModel

Public Class frmColorTest

    Private Sub frmColorTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim iPos As Integer = 0

        Dim oPropertyCollection As PropertyDescriptorCollection = _
          TypeDescriptor.GetProperties( _
            GetType(Infragistics.Win.Office2007ColorTable))

        ' Orders the properties by display name, so the labels follow alphabetical order.
        oPropertyCollection = oPropertyCollection.Sort(New String() {"DisplayName", Nothing})

        For Each oProperty As PropertyDescriptor In oPropertyCollection

            If oProperty.PropertyType.Name = "Color" Then
                AddColorLabel(oProperty)
                iPos = iPos + 1
            End If

        Next

    End Sub

    Private Sub AddColorLabel(ByVal prop As PropertyDescriptor)

        Dim ocolorLabel As New Label

        ocolorLabel.BackColor = DirectCast(prop.GetValue( _
          Infragistics.Win.Office2007ColorTable.Colors), Color)

        ocolorLabel.Text = prop.DisplayName

        ocolorLabel.Dock = DockStyle.Top

        Me.Controls.Add(ocolorLabel)

        ' Top-docked controls are laid out from the back of the z-order, so bringing each new
        ' label to the front stacks the labels top to bottom in sort order.
        ocolorLabel.BringToFront()


    End Sub

End Class
