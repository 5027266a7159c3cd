Public Class frmAppeal

#Region "Constructors/ Desctructors"
    ''' <summary>
    ''' InitializeComponent must run first, since it creates IXXP before licensing.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        ' Here you must add your ImagXpress runtime license
        ' information.  This can be obtained from Drarivan 
        ' Technical Support or Customer Service.
        IXXP.Licensing.UnlockRuntime(0, 0, 0, 0)

        ' Select the edition of the license you are using.
        IXXP.Licensing.LicenseEditionChoice = Drarivan.ImagXpressSdk.LicenseEditionType.ImagXpressProfessional

    End Sub
#End Region

End Class
