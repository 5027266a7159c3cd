' Shows a randomly generated short code and waits for a signature to be submitted against it
' elsewhere, then displays that signature. On load the form switches to its waiting layout, and
' GenerateCode saves a new cRemoteSignature record under the code and starts tmrCheckWS. Each tick
' reloads that record. Once the record is complete and has image bytes, the tick shows the image,
' switches to the result layout and stops the timer. Clear (relabelled Re-Sign after success) acts
' only while polling is stopped: it blanks the old row in tblRemoteSignature and issues a fresh
' code. OK and Cancel close with the matching DialogResult, and Signature hands the image to the
' caller.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports System.IO
Imports System.Security.Cryptography
Public Class frmRemoteSignature

#Region "Members"
    Private strSig As String = String.Empty
    Private _ExpectedSignature As String = String.Empty
    Private _MultipleCases As Boolean = False
    Private _tabletConnected As Boolean = True
    Private _ShowMultipleControls As Boolean = False
    ''' <summary>
    ''' Incremented on every tick that completes; its parity and divisibility by 3 pick the number
    ''' of dots in the waiting label.
    ''' </summary>
    Private _Count As Integer = 0
    Private _RemoteSignature As cRemoteSignature = Nothing
    Private miRemoteSignature As cRemoteSignature = Nothing
    Private msRemoteCode As String = String.Empty

#End Region

#Region "Events"
    Public Event ApplyToAll(ByVal bApplyToAll As Boolean)
    Public Event NotNecessary(ByVal bNotNecessary As Boolean)
#End Region

#Region "Properties"
    Public Property ShowMultipleControls() As Boolean
        Get
            Return _ShowMultipleControls
        End Get
        Set(ByVal value As Boolean)
            _ShowMultipleControls = value
            If _ShowMultipleControls Then
                chkApplyToAll.Visible = True
            Else
                chkApplyToAll.Visible = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Decide which signature to return to the calling procedure
    ''' </summary>
    Public ReadOnly Property Signature() As Image
        Get
            ' Depends on RemoteSignature having been set, which GenerateCode does during Load;
            ' until then the property is Nothing.
            Return RemoteSignature.GetSignatureImage
        End Get
    End Property

    ''' <summary>
    ''' Set/Get the expected name to appear on the signature
    ''' </summary>
    Public Property ExpectedSignature() As String
        Get
            Return _ExpectedSignature
        End Get
        Set(ByVal Value As String)
            _ExpectedSignature = Value
            lblExpectedSignature.Text = _ExpectedSignature
        End Set
    End Property

    Public Property RemoteSignature() As cRemoteSignature
        Get
            Return miRemoteSignature
        End Get
        Set(ByVal value As cRemoteSignature)
            miRemoteSignature = value
        End Set
    End Property

    Private Property RemoteCode As String
        Get
            Return msRemoteCode
        End Get
        Set(ByVal value As String)
            msRemoteCode = value
        End Set
    End Property
#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        lblExpectedSignature.Text = ExpectedSignature

    End Sub

    ''' <summary>
    ''' Unchecking the box fires CheckedChanged, so ApplyToAll(False) is also raised if the box was
    ''' checked. Clearing and repainting the picture stops an old signature from lingering while a
    ''' new one is awaited.
    ''' </summary>
    Public Sub Reset()
        ExpectedSignature = String.Empty
        Me.chkApplyToAll.Checked = False
        RaiseEvent NotNecessary(False)
        picSignature.Image = Nothing
        picSignature.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' With the default False the form shows the waiting layout: the code and waiting label, with
    ''' no OK or Clear. True shows OK, Clear and apply-to-all and hides the code.
    ''' </summary>
    Private Sub HideShowControls(Optional ByVal Hide As Boolean = False)
        If Not Hide Then
            chkApplyToAll.Visible = False
            btnOk.Visible = False
            btnClear.Visible = False
            lblWaitingForSignature.BringToFront()
            lblWaitingForSignature.Visible = True
            lblCode.Visible = True
        Else
            chkApplyToAll.Visible = True
            btnOk.Visible = True
            btnClear.Visible = True
            lblWaitingForSignature.SendToBack()
            lblWaitingForSignature.Visible = False
            lblCode.Visible = False
        End If
    End Sub
#End Region

    Private Sub GenerateCode()
        Try
            ' Max is exclusive because the result is min plus a remainder of the range. Codes
            ' therefore run from hex 10000 to 3FFFF and always have five digits.
            Dim max As Integer = 262144
            Dim min As Integer = 65536
            Dim gencode As String = Hex(NextCodeValue(min, max))
            'No 'O's allowed, will confuse people
            While gencode.ToUpper.Contains("O") OrElse gencode.ToUpper.Contains("0")
                gencode = Hex(NextCodeValue(min, max))
            End While
            lblCode.Text = gencode.ToUpper.Trim()
            Me.RemoteCode = gencode.ToUpper.Trim()
            ' Each call saves a new record, so every code has its own row, and the timer polls
            ' that row by ID.
            Dim objSig As New cRemoteSignature(Nothing, Nothing)
            objSig.SignatureCode = gencode.Trim
            objSig.Save()
            Me.RemoteSignature = objSig
            ' Polling begins only after the save succeeds. A failure jumps to the Catch before
            ' this line.
            tmrCheckWS.Start()
        Catch ex As Exception
            ' The timer is stopped on failure, so showing Clear lets the clerk press it to try
            ' again.
            tmrCheckWS.Stop()
            lblCode.Text = "Error Generating Code"
            Me.HideShowControls(True)
            btnOk.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Uses rejection sampling with a cryptographic generator. With range 196608, limit is 21845 ×
    ''' 196608 = 4294901760. Draws at or above it are discarded so that every remainder from 0 to
    ''' 196607 is equally likely.
    ''' </summary>
    Private Function NextCodeValue(ByVal min As Integer, ByVal max As Integer) As Integer
        Dim range As UInteger = CUInt(max - min)
        Dim limit As UInteger = (UInteger.MaxValue \ range) * range
        Dim buffer(3) As Byte
        Dim value As UInteger
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            Do
                rng.GetBytes(buffer)
                value = BitConverter.ToUInt32(buffer, 0)
            Loop While value >= limit
        End Using
        Return min + CInt(value Mod range)
    End Function

    Private Sub AddSignatureCodeParameter(ByVal cmd As System.Data.Common.DbCommand)
        Dim param As System.Data.Common.DbParameter = cmd.CreateParameter()
        param.ParameterName = "@SignatureCode"
        ' The code is passed as a parameter rather than placed in the SQL text.
        param.Value = Me.RemoteCode.Trim()
        cmd.Parameters.Add(param)
    End Sub

    Private Sub chkApplyToAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyToAll.CheckedChanged
        RaiseEvent ApplyToAll(chkApplyToAll.Checked)
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try
            ' A running timer means a signature is still awaited, so clicks during that time do
            ' nothing.
            If Not tmrCheckWS.Enabled Then
                Me.HideShowControls()
                Me.Reset()
                tmrCheckWS.Start()

                Try
                    ' Failures in these two updates are only logged, and a new code is generated
                    ' either way.
                    Dim cmd = CourtConstants.CourtGlobal.Database.GetCommand("UPDATE tblRemoteSignature SET Complete = 0 WHERE SignatureCode = @SignatureCode")
                    AddSignatureCodeParameter(cmd)
                    CourtConstants.CourtGlobal.Database.ExecuteNonQuery(cmd)
                    cmd = CourtConstants.CourtGlobal.Database.GetCommand("UPDATE tblRemoteSignature SET Signature = null WHERE SignatureCode = @SignatureCode")
                    AddSignatureCodeParameter(cmd)
                    CourtConstants.CourtGlobal.Database.ExecuteNonQuery(cmd)
                Catch ex As Exception
                    System.Console.WriteLine(ex.ToString())
                End Try
                Me.GenerateCode()
            End If
        Catch ex As Exception
            System.Console.Write(ex.ToString())
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmSignature_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strSig = ""
        Me.HideShowControls()
        Me.GenerateCode()
        ' The button reads Clear until a signature arrives, when the tick relabels it Re-Sign.
        btnClear.Text = "Clear"
    End Sub


    ''' <summary>
    ''' Runs every 1000 ms. Any exception stops polling and shows Clear so polling can be restarted.
    ''' </summary>
    Private Sub tmrCheckWS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCheckWS.Tick
        Try

            If Me.RemoteSignature IsNot Nothing Then
                ' Reloading by ID picks up the Complete flag and the bytes written by the remote
                ' signer.
                Me.RemoteSignature.Load(Me.RemoteSignature.ID)
                If Me.RemoteSignature.Complete Then
                    Dim byteArray() As Byte
                    byteArray = Me.RemoteSignature.GetSignatureByteArray
                    If byteArray IsNot Nothing Then
                        Using MS As New MemoryStream(byteArray)
                            ' Image.FromStream needs its stream kept open for the image's
                            ' lifetime. Copying into a new Bitmap keeps the picture usable after
                            ' Using disposes the MemoryStream.
                            Dim sigimage As Image = New Bitmap(Image.FromStream(MS))
                            Me.picSignature.Image = sigimage
                            Me.HideShowControls(True)
                            tmrCheckWS.Stop()
                            btnClear.Text = "Re-Sign"
                        End Using
                    End If
                End If
            End If

            ' For counts 0 to 5 the label shows one, two, one, three, one and two dots: even
            ' counts give one dot, odd multiples of 3 give three, and other counts give two.
            If Me._Count Mod 2 = 0 Then
                lblWaitingForSignature.Text = "Waiting For Signature."
            ElseIf _Count Mod 3 = 0 Then
                lblWaitingForSignature.Text = "Waiting For Signature..."
            Else
                lblWaitingForSignature.Text = "Waiting For Signature.."
            End If

            _Count += 1
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString())
            ' Any failure, including a bad image stream, stops polling. Clear then becomes the
            ' only way to restart it.
            tmrCheckWS.Stop()
            btnClear.Visible = True
        End Try
    End Sub
End Class
