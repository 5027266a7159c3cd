Imports CitationScanTransmitter.Core

Imports System.Drawing
Imports Drarivan.ImagXpressSdk
Imports Drarivan.BarcodeXpressSdk
Imports System.Runtime.InteropServices

''' <summary>
''' Holds only shared members; the private constructor stops instances being made.
''' </summary>
Public NotInheritable Class bCitation

#Region "  Variables  "

#End Region

#Region "  Events  "

    ''' <summary>
    ''' Raised by ReadBarCodeLocal once per call, including when detection fails.
    ''' </summary>
    Public Shared Event FoundBarcode As FoundBarcodeEventHandler

#End Region

#Region "  Constructors/Disposal  "

    Private Sub New()

    End Sub

#End Region

#Region "  Begin Methods  "
#Region "  File System  "

#End Region

#Region "  Log File  "

#End Region

#Region "  Conversion  "

    Private Const Letters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Private Const Factor As String = "654321654321"

#End Region

#Region "  Printing  "

#End Region

#Region "  Reporting  "

#End Region

#Region "  Scanning  "

    ''' <summary>
    ''' Takes Object so it can serve as a thread or work item callback. obj must be an Object()
    ''' holding the page bytes at 0 and the page index at 1. A malformed argument throws before
    ''' the Try, so no event is raised for it.
    ''' </summary>
    Public Shared Sub ReadBarCodeLocal(ByVal obj As Object)
        Dim ReturnVal As String = String.Empty
        Dim objArray As Object() = DirectCast(obj, Object())
        Dim img As Byte() = DirectCast(obj(0), Byte())
        Dim index As Integer = obj(1)
        Try
            ReturnVal = DetectBarCode(img)
        Catch ex As System.Exception
            ' Any detection failure is reported as an empty citation number rather than
            ' thrown, and the index still lets the listener match the result to its page.
            ReturnVal = ""
        End Try
        RaiseEvent FoundBarcode(ReturnVal, index, EventArgs.Empty)
    End Sub

    Public Delegate Sub FoundBarcodeEventHandler(ByVal citationNumber As String, ByVal index As Integer, ByVal e As EventArgs)

    ''' <summary>
    ''' Returns "findDays|retVal", for example "30|True". findDays starts at 0. When the check
    ''' digit is not ignored, the last character is split off, so a null or empty number throws.
    ''' </summary>
    Public Shared Function CheckCitation(ByVal citationNumber As String, ByVal ignoreCheckDigit As Boolean) As String

        Const op As String = "{0}|{1}"
        Dim findDays As Integer = Nothing
        Dim retVal As Boolean
        Dim checkDigit As String = String.Empty
        Dim citationNoC As String = String.Empty

        If ignoreCheckDigit = True Then
            checkDigit = String.Empty
            citationNoC = citationNumber
        Else
            checkDigit = citationNumber.Substring((citationNumber.Length - 1), 1)
            citationNoC = citationNumber.Substring(0, (citationNumber.Length - 1))
        End If

        Using db As CitationScanTransmitter.Data.dCitation = New CitationScanTransmitter.Data.dCitation(CSTModule.Database.GetConnectionStringFull())
            retVal = db.CheckCitation(citationNoC, checkDigit, findDays)
        End Using

        Return String.Format(op, findDays.ToString(), retVal.ToString())

    End Function

    ''' <summary>
    ''' PageCount reflects only this first page. Later AddCitationImage calls do not update it.
    ''' </summary>
    Public Shared Function CreateCitation(ByVal scan As Image) As cCitation
        Dim c As New cCitation()
        AddCitationImage(c, scan)
        c.PageCount = c.Citation.Count
        Return c
    End Function

    ''' <summary>
    ''' The list is created on first use. scan is disposed by ImageToByteArray, so the caller
    ''' must not use it afterwards.
    ''' </summary>
    Public Shared Sub AddCitationImage(ByVal c As cCitation, ByVal scan As Image)
        If c.Citation Is Nothing Then
            c.Citation = New List(Of Byte())
        End If
        c.Citation.Add(ImageToByteArray(scan))
    End Sub

    ''' <summary>
    ''' Encodes as TIFF and disposes img on success, so ownership of the image passes to this
    ''' method.
    ''' </summary>
    Public Shared Function ImageToByteArray(ByVal img As Image) As Byte()
        Dim ImageArray As Byte() = Nothing
        Using ms As New IO.MemoryStream
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Tiff)
            ImageArray = ms.ToArray
        End Using
        img.Dispose()
        Return ImageArray
    End Function

    ''' <summary>
    ''' Builds a fresh ImagXpress for each call. Returns the first barcode value found, or an
    ''' empty string.
    ''' </summary>
    Public Shared Function DetectBarCode(ByVal byt As Byte()) As String
        Using tmpImage As Image = bCitation.ByteArrayToImage(byt)

            Dim citationNumber As String = String.Empty
            Dim ix As New ImagXpress()
            Dim img As Drarivan.ImagXpressSdk.ImageX = Nothing

            ix.Licensing.UnlockRuntime(0, 0, 0, 0)
            ix.Licensing.LicenseEditionChoice = LicenseEditionType.Imaging

            img = ImageX.FromBitmap(ix, tmpImage)

            Dim Result As String = BarcodeDetected(img)

            If ix IsNot Nothing Then
                ix.Dispose()
                ix = Nothing
            End If

            Return Result
        End Using

    End Function

    ''' <summary>
    ''' Only the first decoded value is returned. Any further barcodes on the page are
    ''' discarded.
    ''' </summary>
    Private Shared Function BarcodeDetected(ByVal img As Drarivan.ImagXpressSdk.ImageX) As String

        Dim retList As List(Of String) = New List(Of String)

        Using bcEngine As Drarivan.BarcodeXpressSdk.BarcodeXpress = New Drarivan.BarcodeXpressSdk.BarcodeXpress()
            bcEngine.Licensing.UnlockRuntime(0, 0, 0, 0)

            Dim barcodeTypes As Array = SetBarcodeType()

            Dim detectedBarcodes() As Drarivan.BarcodeXpressSdk.Result = Nothing
            bcEngine.Reader.BarcodeTypes = barcodeTypes

            Dim IntPtr As System.IntPtr
            Dim barcodeRegion As Rectangle = New Rectangle(0, 0, 0, 0)

            bcEngine.Reader.Area = barcodeRegion

            ' The DIB from ToHdib is unmanaged memory and is released by the FreeHGlobal call
            ' below.
            IntPtr = img.ToHdib(False)
            Dim bitsperpixel = img.ImageXData.BitsPerPixel

            ' If analysing the DIB throws, the page is retried as a Bitmap. If that also
            ' throws, detectedBarcodes stays Nothing and the result is empty.
            Try
                detectedBarcodes = bcEngine.Reader.Analyze(IntPtr)
            Catch
                Try
                    Using bmp As System.Drawing.Bitmap = img.ToBitmap(False)
                        detectedBarcodes = bcEngine.Reader.Analyze(bmp)
                    End Using
                Catch

                End Try
            End Try

            Dim barcode As Drarivan.BarcodeXpressSdk.Result = Nothing

            If Not (detectedBarcodes Is Nothing) AndAlso detectedBarcodes.Length > 0 Then

                For barcodeIndex As Integer = 0 To detectedBarcodes.Length - 1
                    barcode = CType(detectedBarcodes.GetValue(barcodeIndex), Drarivan.BarcodeXpressSdk.Result)

                    retList.Add(barcode.BarcodeValue)

                Next

            End If

            If Not (detectedBarcodes Is Nothing) Then
                Array.Clear(detectedBarcodes, 0, detectedBarcodes.Length)
                Array.Resize(detectedBarcodes, 0)
                detectedBarcodes = Nothing
            End If

            Runtime.InteropServices.Marshal.FreeHGlobal(IntPtr)

        End Using
        If Not (retList Is Nothing) And retList.Count > 0 Then
            Return retList.Item(0)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' In VB, Dim retVal(1) sets the upper bound, giving two slots (0 and 1). Adding a third
    ''' type needs the bound raised.
    ''' </summary>
    Private Shared Function SetBarcodeType() As Array

        Dim length As Integer = 1
        Dim retVal(length) As Drarivan.BarcodeXpressSdk.BarcodeType

        Dim index = 0
        retVal.SetValue(Drarivan.BarcodeXpressSdk.BarcodeType.UnknownBarcode, index)

        index += 1
        retVal.SetValue(Drarivan.BarcodeXpressSdk.BarcodeType.Code39Barcode, index)

        index += 1


        Return retVal
    End Function

    ''' <summary>
    ''' Returns Nothing for a Nothing input rather than throwing.
    ''' </summary>
    Public Shared Function ByteArrayToImage(ByVal byt As Byte()) As Image
        Dim Img As Image = Nothing

        If Not (byt Is Nothing) Then
            ' The stream stays open because the image reads from it for its whole lifetime.
            Dim mstream As New System.IO.MemoryStream(byt, 0, byt.Length)
            mstream.Write(byt, 0, byt.Length)
            mstream.Position = 0
            Img = Image.FromStream(mstream)
        End If
        Return Img

    End Function

    ''' <summary>
    ''' A Nothing list gives an empty result. A Nothing element inside the list throws.
    ''' </summary>
    Public Shared Function ByteArrayToImage(ByVal byt As List(Of Byte())) As List(Of Image)
        Dim Img As List(Of Image) = New List(Of Image)
        If Not (byt Is Nothing) Then
            For Each bit In byt
                ' The stream stays open because the image reads from it for its whole lifetime.
                Dim mstream As New System.IO.MemoryStream(bit, 0, bit.Length)
                mstream.Write(bit, 0, bit.Length)
                mstream.Position = 0
                Img.Add(Image.FromStream(mstream))
            Next
        End If
        Return Img
    End Function

    ''' <summary>
    ''' Both checks always run, and the number is accepted if either one passes.
    ''' </summary>
    Public Shared Function ValidateCitationNumber(ByVal citationNumber As String) As Boolean
        ' Citation Validation: 1
        Dim res1 As Boolean = ValidateCitationNumber1(citationNumber)

        ' Citation Validation 2
        Dim res2 As Boolean = ValidateCitationNumber2(citationNumber)

        ' See if either passed
        If res1 = True Then
            Return True
        Else
            Return res2
        End If
    End Function

    ''' <summary>
    ''' Validate citation number check digit using original method.
    ''' This entails getting the checksum of the citation number exculuding the last 
    ''' digit (the check digit), and then comparing the value of the last digit with 
    ''' the value returned by the checksum computation.
    ''' </summary>
    ''' <param name="citationNumber">The citation number to check.</param>
    ''' <returns>Returns true if the check digit is valid.</returns>
    Public Shared Function ValidateCitationNumber1(ByVal citationNumber As String) As Boolean

        ' Check length
        If citationNumber Is Nothing OrElse citationNumber.Length < 8 Then
            ' The shortest accepted input is seven body characters plus the check digit.
            Return False
        End If

        Dim checkDigit As String = citationNumber.Substring(citationNumber.Length - 1, 1)

        ' The last character is the check digit and the rest is the body it is checked
        ' against.
        Return ValidateCitationNumber(citationNumber.Substring(0, citationNumber.Length - 1), checkDigit)

    End Function

    ''' <summary>
    ''' Validate a predipod citation number: at most seven characters once dashes and 
    ''' spaces are removed, ending in "P" or "E", with a leading part that is a valid 
    ''' base 36 number.
    ''' </summary>
    ''' <param name="citationNumber">The citation number to check.</param>
    ''' <returns>Returns true if the citation number is a valid predipod number.</returns>
    Public Shared Function ValidateCitationNumber2(ByVal citationNumber As String) As Boolean

        ' Check if null or empty
        If String.IsNullOrEmpty(citationNumber) Then
            ' The check digit is taken from the raw input, not the cleaned one. A lowercase
            ' "p" or a trailing space therefore fails even though ProtoNumber is uppercased.
            Return False
        End If

        ' Initialize numeric part of code by 
        ' removing dashes and spaces
        Dim ProtoNumber As String = citationNumber.Replace("-", "").Replace(" ", "").Trim.ToUpper

        ' Extract the check digit
        Dim checkDigit = citationNumber.Substring(citationNumber.Length - 1, 1)

        ' Check length of new code (with dashes and spaces removed)
        If ProtoNumber.Length > 7 Then
            Return False
        End If

        ' Check if check digit is legal
        If Not checkDigit.Equals("P") AndAlso Not checkDigit.Equals("E") Then
            Return False
        End If

        '' PREDIPOD CODES 
        '' See if we get a valid predipod number.
        ' Pad the number
        ProtoNumber = ProtoNumber.Substring(0, ProtoNumber.Length - 1)
        ' Example: "12AP" gives "12A" and is padded to "00012A".
        ProtoNumber = ProtoNumber.PadLeft(6, Convert.ToChar("0"))

        ' The converted value is discarded. The number counts as valid only if conversion does
        ' not throw.
        Try
            Base36.Base36.Base36ToNumber(ProtoNumber)
            Return True
        Catch ex As Exception
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Validate citation number check digit with a known check digit using original method.
    ''' This entails getting the checksum of the citation number and then comparing the value 
    ''' with that of the check digit. This only applies to FACIS codes (sigh...i think). 
    ''' </summary>
    ''' <param name="citationNumber">The numeric part of the citation number without letter
    ''' but can include "E" it it's FACIS code.</param>
    ''' <param name="checkDigit">The known check digit.</param>
    ''' <returns>Returns true if the check digit is valid.</returns>
    Public Shared Function ValidateCitationNumber(ByVal citationNumber As String, ByVal checkDigit As String) As Boolean

        Dim rv As Boolean = True

        ' Check length  
        If citationNumber.Replace("-", "").Replace(" ", "").Length < 7 Then
            Return False
        Else
            ' Get the supposed check digit
            Dim CheckSum = GetCheckDigit(citationNumber)

            ' A remainder of 0 or 10 both require "X", compared case-insensitively. Otherwise
            ' the remainder 1–9 must match the digit.
            If CheckSum = 0 Or CheckSum = 10 Then
                rv = (String.Compare(checkDigit, "X", True) = 0)
            Else
                rv = (String.Compare(checkDigit, CheckSum.ToString(), True) = 0)
            End If
        End If

        Return rv

    End Function

    ''' <summary>
    ''' Get the check digit for a com code or hms code.
    ''' </summary>
    ''' <param name="chars">The code match digits with.</param>
    ''' <returns>The check digit for the code.</returns>
    ''' <remarks>Note that a value of 10 can be returned and that implies "leave check digit empty". Make sure you handle it in that fashion.</remarks>
    Public Shared Function GetCheckDigit(ByVal chars As String) As Integer

        ' Digits are kept as they are. Letters become their two-digit position (A = "01", Z =
        ' "26"), and any other character, such as a dash, becomes "00". Empty input returns 0.
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 0 To chars.Length - 1
            If IsNumeric(chars.Substring(i, 1)) Then
                sb.Append(chars(i))
            Else
                sb.Append((Letters.IndexOf(chars.Substring(i, 1).ToUpper) + 1).ToString().PadLeft(2, Convert.ToChar("0")))
            End If
        Next

        ' Variables for check digit computation
        Dim total As Double = 0
        ' Weights run 1 to 6 from the rightmost digit and then repeat. Example: "1234567"
        ' gives 7·1+6·2+5·3+4·4+3·5+2·6+1·1 = 78, and 78 mod 11 = 1. The result is always
        ' between 0 and 10.
        Dim count As Integer = 1

        ' Compute check digit
        For i As Integer = sb.Length - 1 To 0 Step -1
            total = total + (Convert.ToInt32(sb.ToString.Substring(i, 1)) * count)
            If count = 6 Then
                count = 1
            Else
                count = count + 1
            End If
        Next

        ' Calculate result (find modulus)
        Return Convert.ToInt32(total Mod 11)

    End Function

#End Region

#End Region

End Class
