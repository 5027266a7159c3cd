' A Windows Forms user control that shows one jail booking across incident, party, charges and
' documents views. Assigning the JailBooking property clears and repopulates every view from that
' object, and each list item carries its source object in Tag. Selection handlers read that Tag to
' load a party photo into a picture box or a document into either a picture box or an embedded
' browser. Non-TIFF documents are written to a temporary file for the browser, and the path of the
' latest one is kept so it can be deleted on the next document load or when the control is
' disposed.
Imports FENRIZA.Court.PresentationHelper

Imports FENRIZA.Court.Business

Public Class ucJailBookingDetail

    ''' <summary>
    ''' Backing store for JailBooking; Nothing means every view is shown empty.
    ''' </summary>
    Private _jailBooking As cJailBooking = Nothing
    ''' <summary>
    ''' Path of the temporary file currently shown in the browser, or Nothing when no such file is
    ''' outstanding.
    ''' </summary>
    Private _docFileName As String = Nothing
    ''' <summary>
    ''' Setting this, including to Nothing, immediately rebuilds all views through SetupDisplay.
    ''' </summary>
    Public Property JailBooking() As cJailBooking
        Get
            Return _jailBooking
        End Get
        Set(value As cJailBooking)
            _jailBooking = value
            SetupDisplay()
        End Set
    End Property


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The designer constructor runs first so the controls exist before the property setter fills
    ''' them.
    ''' </summary>
    Public Sub New(ByVal jailBooking As cJailBooking)
        MyClass.New()
        Me.JailBooking = jailBooking
    End Sub

    ''' <summary>
    ''' A change of selection can briefly leave nothing selected; that case is ignored, so the
    ''' previous photo stays until another one is chosen.
    ''' </summary>
    Private Sub lvPartyPhotos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvPartyPhotos.SelectedIndexChanged

        If lvPartyPhotos.SelectedItems.Count > 0 Then
            Dim pi As cJailBookingPartyImage = CType(lvPartyPhotos.SelectedItems(0).Tag, cJailBookingPartyImage)
            LoadPartyImage(pi)
        End If
    End Sub

    Private Sub lvDocuments_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvDocuments.SelectedIndexChanged
        If lvDocuments.SelectedItems.Count > 0 Then
            Dim di As cJailBookingDocument = CType(If(lvDocuments.SelectedItems.Count > 0, lvDocuments.SelectedItems(0), Nothing).Tag, cJailBookingDocument)
            LoadDocument(di)
        End If
    End Sub

    ''' <summary>
    ''' Each setup step clears its own controls first, so calling this again fully replaces the
    ''' previous booking's display.
    ''' </summary>
    Private Sub SetupDisplay()
        SetupIncidentInfo()
        SetupPartyInfo()
        SetupCharges()
        SetupDocuments()
    End Sub
    Private Sub SetupIncidentInfo()
        txtBookingNumber.Text = ""
        txtDateTimeIn.Text = ""
        txtCustody.Text = ""

        If JailBooking IsNot Nothing Then
            txtBookingNumber.Text = JailBooking.BookingNumber
            ' DateTime.MinValue is treated as "no date" and shown as a blank field.
            txtDateTimeIn.Text = If(JailBooking.DateTimeIn > DateTime.MinValue, JailBooking.DateTimeIn.ToShortDateString(), "")
            txtCustody.Text = JailBooking.Custody
        End If

    End Sub
    Private Sub SetupPartyInfo()
        txtFirstName.Text = ""
        txtLastName.Text = ""
        txtMiddleName.Text = ""
        txtHomePhone.Text = ""
        txtWorkPhone.Text = ""
        txtCellPhone.Text = ""
        txtHeight.Text = ""
        txtWeight.Text = ""
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtZip.Text = ""
        txtHair.Text = ""
        txtEyes.Text = ""
        txtMarks.Text = ""

        ' Both lists are emptied even when the booking is Nothing, and their empty-list labels
        ' stay visible in that case.
        lvOtherParties.Items.Clear()
        lvPartyPhotos.Items.Clear()

        lblOtherParties.Visible = True
        lblPartyPics.Visible = True

        picParty.Image = Nothing

        If JailBooking IsNot Nothing Then
            txtFirstName.Text = JailBooking.FirstName
            txtLastName.Text = JailBooking.LastName
            txtMiddleName.Text = JailBooking.MiddleName
            txtHomePhone.Text = JailBooking.HomePhone
            txtWorkPhone.Text = JailBooking.WorkPhone
            txtCellPhone.Text = JailBooking.CellPhone
            txtHeight.Text = JailBooking.Height
            txtWeight.Text = JailBooking.Weight
            txtAddress1.Text = JailBooking.Address1
            txtAddress2.Text = JailBooking.Address2
            txtCity.Text = JailBooking.City
            txtState.Text = JailBooking.State
            txtZip.Text = JailBooking.ZipCode
            txtHair.Text = JailBooking.HairColor
            txtEyes.Text = JailBooking.EyeColor
            txtMarks.Text = JailBooking.IdentifyingCharacteristics

            SetupPartyImages()
            SetupOtherParties()

            ' Each label is shown only when its list ended up with no items.
            lblPartyPics.Visible = (lvPartyPhotos.Items.Count <= 0)
            lblOtherParties.Visible = (lvOtherParties.Items.Count <= 0)
        End If
    End Sub

    ''' <summary>
    ''' Called only after JailBooking has been checked for Nothing.
    ''' </summary>
    Private Sub SetupPartyImages()
        If JailBooking.JailBookingPartyImages IsNot Nothing Then
            Dim li As ListViewItem
            For Each pi As cJailBookingPartyImage In JailBooking.JailBookingPartyImages
                li = lvPartyPhotos.Items.Add(pi.ImageType)
                li.SubItems.Add(pi.Extension)
                li.Tag = pi
            Next
            If lvPartyPhotos.Items.Count > 0 Then
                ' Selecting the first photo raises SelectedIndexChanged, which loads that photo
                ' into picParty.
                lvPartyPhotos.Items(0).Selected = True
                lvPartyPhotos.Focus()
            End If
        End If
    End Sub
    Private Sub SetupOtherParties()
        If JailBooking.JailBookingPartys IsNot Nothing Then
            Dim li As ListViewItem
            For Each p As cJailBookingParty In JailBooking.JailBookingPartys
                ' Display text is "Last, First Middle", e.g. "Doe, Jane A".
                li = lvOtherParties.Items.Add(p.LastName + ", " + p.FirstName + " " + p.MiddleName)
                li.SubItems.Add(p.PartyType)
                li.Tag = p
            Next
            If lvOtherParties.Items.Count > 0 Then
                lvOtherParties.Items(0).Selected = True
                lvOtherParties.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Missing or zero-length image bytes clear the picture instead of raising an error.
    ''' </summary>
    Private Sub LoadPartyImage(ByVal pi As cJailBookingPartyImage)
        If pi Is Nothing OrElse pi.ImageBlobBytes Is Nothing OrElse pi.ImageBlobBytes.Length = 0 Then
            picParty.Image = Nothing
            Return
        End If
        Dim oldImage As System.Drawing.Image = Me.picParty.Image
        ' The MemoryStream stays open because Image.FromStream requires its stream for the
        ' lifetime of the image.
        Me.picParty.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(pi.ImageBlobBytes))
        ' The old image is disposed only after picParty holds the new one, so the control never
        ' shows a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub
    Private Sub SetupCharges()
        lvCharges.Items.Clear()
        lblNoChargesFound.Visible = True

        If JailBooking IsNot Nothing Then
            If JailBooking.JailBookingCharges IsNot Nothing Then
                ''' populate the charges tab
                Dim li As ListViewItem
                ' Rows are numbered from 1 in enumeration order, so the third charge shows "3".
                Dim chargeCount As Integer = 0
                For Each bookingCharge As cJailBookingCharge In JailBooking.JailBookingCharges
                    chargeCount = chargeCount + 1
                    li = lvCharges.Items.Add(chargeCount.ToString())
                    li.SubItems.Add(bookingCharge.Statute)
                    li.SubItems.Add(bookingCharge.OffenseDescription)
                    li.SubItems.Add(bookingCharge.RefNumber)
                    li.SubItems.Add(bookingCharge.WarrantNumber)
                    li.Tag = bookingCharge
                Next
                If lvCharges.Items.Count > 0 Then
                    ' Inside this branch the count is positive, so the no-charges label is always
                    ' hidden here.
                    lblNoChargesFound.Visible = (lvCharges.Items.Count <= 0)
                    lvCharges.Items(0).Selected = True
                    lvCharges.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub SetupDocuments()
        lvDocuments.Items.Clear()
        ' Clears the document viewer before the list is rebuilt.
        LoadDocument(Nothing)
        lblNoDocsFound.Visible = True
        If JailBooking IsNot Nothing Then
            If JailBooking.JailBookingDocuments IsNot Nothing Then
                ''' populate documents tab
                Dim li As ListViewItem
                For Each jDocument As cJailBookingDocument In JailBooking.JailBookingDocuments
                    li = lvDocuments.Items.Add(jDocument.Description)
                    li.SubItems.Add(jDocument.Extension)
                    li.Tag = jDocument
                Next
                If lvDocuments.Items.Count > 0 Then
                    lblNoDocsFound.Visible = (lvDocuments.Items.Count <= 0)
                    ' Selecting the first document raises SelectedIndexChanged, which calls
                    ' LoadDocument for it.
                    lvDocuments.Items(0).Selected = True
                    lvDocuments.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' TIFF content is decoded into picDoc, and any other extension is written to disk and opened
    ''' in webBrowser1. Only one of the two viewers is left visible.
    ''' </summary>
    Private Sub LoadDocument(ByVal doc As cJailBookingDocument)
        If doc Is Nothing OrElse doc.ImageBlobBytes Is Nothing OrElse doc.ImageBlobBytes.Length = 0 Then
            picDoc.Image = Nothing
            webBrowser1.Visible = False
            Return
        End If
        ' The extension match ignores case and surrounding spaces, and a Nothing extension counts
        ' as non-TIFF.
        If (If(doc.Extension, "").Trim().ToLower() = "tif" OrElse (If(doc.Extension, "")).Trim().ToLower() = "tiff") Then
            Me.picDoc.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(doc.ImageBlobBytes))
            Me.picDoc.Visible = True
            Me.webBrowser1.Visible = False
        Else
            Me.picDoc.Visible = False
            Me.webBrowser1.Visible = True
            Dim tempName As String = System.IO.Path.GetTempFileName()
            ' GetTempFileName creates an empty file to reserve a unique name. That file is removed
            ' so only the name is reused with the document's extension appended.
            System.IO.File.Delete(tempName)
            Dim fileName As String = tempName + "." + doc.Extension
            ' If a file with that name already exists, the browser is navigated away before the
            ' file is deleted and rewritten.
            If (System.IO.File.Exists(fileName)) Then
                Me.webBrowser1.Navigate("")
                System.IO.File.Delete(fileName)
            End If
            System.IO.File.WriteAllBytes(fileName, doc.ImageBlobBytes)
            Me.webBrowser1.Navigate(fileName)
            ' The previous temporary file is removed only after the browser has been pointed at
            ' the new one. The new path is then recorded for later cleanup.
            DeleteDocFile()
            _docFileName = fileName
        End If
    End Sub

    ''' <summary>
    ''' IO and access errors on delete are swallowed, and the path is forgotten either way, so a
    ''' file that cannot be deleted is never retried.
    ''' </summary>
    Private Sub DeleteDocFile()
        If _docFileName Is Nothing Then Return
        Try
            System.IO.File.Delete(_docFileName)
        Catch ex As System.IO.IOException
        Catch ex As UnauthorizedAccessException
        End Try
        _docFileName = Nothing
    End Sub

    ''' <summary>
    ''' Removes the last temporary document file when the control is disposed.
    ''' </summary>
    Private Sub ucJailBookingDetail_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        DeleteDocFile()
    End Sub

End Class
