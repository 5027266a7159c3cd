' Gives a user control for editing one case bond, which the base control stores as its class
' object. Most properties read from or write to that bond's parties, charge and bond type.
' Assigning CaseBond is the central step. It moves the PropertyChanged subscription from the old
' bond to the new one, sets read-only mode from the user's update right for the bond's type, and
' refreshes the receipt combo and bond type ID. The parameterized constructor must build the
' controls before it attaches handlers and assigns the bond. ParentBondManagement lets the control
' find the bond management control that contains it.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Partial Public Class ucCaseBond
  Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region " Controls "
#End Region

#Region " Class Data "

  Protected _PaymentType As cTransactionPayment = New cTransactionPayment(Nothing, Nothing)
  Protected miDocketCodeID As Integer = 0
  ''' <summary>
  ''' Set to True while the CaseBond setter swaps bonds, and set back to False once that setter
  ''' finishes.
  ''' </summary>
  Protected mbLoading As Boolean = False
  Protected _InitialStatuteID As Integer = 0
  Protected _ShowOptionMenu As Boolean = True
  Protected _Mode As ucBondManagement.eMode = ucBondManagement.eMode.NotSet

  Private mbLoadingReceiptCombo As Boolean = False

  Private bInitcboReceiptNumber As Boolean = False
  Private bLoaded As Boolean = False

  Private WithEvents _cmsBondCheck As ContextMenuStrip = Nothing

  Public Property DoSameAsDefendantCheck As Boolean = True
#End Region
#Region " New / Load "
  ''' <summary>
  ''' The order matters here: control handlers need the designer-built controls, and the bond is
  ''' then reassigned through CaseBond so that its change handler and read-only state are wired up
  ''' before defaults and security settings run.
  ''' </summary>
  Public Sub New(ByRef pcCaseBond As cCaseBond)
    MyBase.New(pcCaseBond)

    Me.InitializeComponent()

    ' Add any controls that might cause a validation event.
    Me.AddControlHandlers()

    Me.CaseBond = DirectCast(_ClassObject, cCaseBond)

    ' Initialize any constant control values.
    Me.InitializeDefaultControlValues()

    'Set any controls that need to be set due to security levels / profiles.
    Me.SetPertinentControls()

  End Sub

  ''' <summary>
  ''' Builds only the controls, with no bond, no handlers and no security settings applied.
  ''' </summary>
  Public Sub New()
    ' This call is required by the Windows Form Designer.
    Me.InitializeComponent()

  End Sub

#End Region


#Region " Properties "

  Public Property Mode() As ucBondManagement.eMode
    Get
      Return _Mode
    End Get
    Set(ByVal Value As ucBondManagement.eMode)
      _Mode = Value
    End Set
  End Property
  Public Property CaseBond() As cCaseBond
    Get
      Return DirectCast(ClassObject, cCaseBond)
    End Get
    Set(ByVal pcCaseBond As cCaseBond)


      'Remove the validation handler on the current instance
      If Not ClassObject Is Nothing Then
        ' This is probably not needed but just in case.
        Me.mbLoading = True
        ' The old bond is unhooked before it is replaced, so its changes stop reaching this
        ' control and the handler is never attached twice.
        RemoveHandler Me._ClassObject.PropertyChanged, AddressOf Me.HandlePropertyChanged
      End If

      Me.ClassObject = pcCaseBond


      If Not ClassObject Is Nothing Then
        AddHandler Me._ClassObject.PropertyChanged, AddressOf Me.HandlePropertyChanged

        If Not DirectCast(ClassObject, cCaseBond).BondType Is Nothing Then
          Dim sBondCode As String = DirectCast(DirectCast(ClassObject, cCaseBond).BondType, cBaseBondType).BondTypeCode

          ' The right's name is the bond type code followed by "Bonds", so a code "XYZ" is checked
          ' as "XYZBonds". Without that update right, the control becomes read-only.
          If Not CourtGlobal.Rights.CanUpdate(String.Format("{0}Bonds", sBondCode)) Then
            Me.ReadOnly = True
          Else
            Me.ReadOnly = False
          End If

          ' The receipt combo is only initialized when the bond has a type, because the right and
          ' the type code depend on it.
          InitializecboReceiptNumber()
        End If

        UpdateBondTypeID()

      Else
        ' A Nothing assignment is replaced by a blank bond, so the other property getters still
        ' have an object to read. No change handler is attached to it, and the party and charge
        ' labels are cleared.
        Me.ClassObject = New cCaseBond(CourtGlobal.Globals.Database, CourtGlobal.Globals)
        Me.lblCharge.Text = String.Empty
        Me.lblDefPartyID.Text = String.Empty
        Me.lblDepPartyID.Text = String.Empty
      End If

      Me.SetPertinentControls()

      'Indicate that the user loaded a UC
      mbLoading = False

    End Set
  End Property

  Public Property ShowOptionMenu() As Boolean
    Get
      Return _ShowOptionMenu
    End Get
    Set(ByVal Value As Boolean)
      _ShowOptionMenu = Value
      ' Shows or hides the options menu tool immediately, not just storing the flag.
      Me.utmMain.Tools("menuOptions").SharedProps.Visible = Value


    End Set
  End Property
  Public Property Defendant() As cParty
    Get
      Return CaseBond.Defendant

    End Get
    Set(ByVal Value As cParty)
      CaseBond.Defendant = Value
    End Set
  End Property
  Public Property Depositor() As cParty
    Get
      Return CaseBond.Depositor

    End Get
    Set(ByVal Value As cParty)
      CaseBond.Depositor = Value
    End Set
  End Property
  Public Property Insurer() As cParty
    Get
      Return CaseBond.Insurer
    End Get
    Set(ByVal Value As cParty)
      CaseBond.Insurer = Value
    End Set
  End Property
  Public Property DefendantAddress() As cPartyAddress
    Get
      If Not Defendant Is Nothing Then
        ' Refreshed from the defendant's current address on every read. With no defendant, the
        ' last value assigned through the setter is returned.
        _DefendantAddress = Defendant.CurrentAddress

      End If
      Return _DefendantAddress
    End Get
    Set(ByVal value As cPartyAddress)
      _DefendantAddress = value
    End Set
  End Property
  Public Property DepositorAddress() As cPartyAddress
    Get
      If Not Depositor Is Nothing Then
        ' Follows the same rule as DefendantAddress: the depositor's current address wins over any
        ' value that was set.
        _DepositorAddress = Depositor.CurrentAddress
      End If
      Return _DepositorAddress
    End Get
    Set(ByVal value As cPartyAddress)
      _DepositorAddress = value
    End Set
  End Property
  Public Property Transaction() As cTransaction
    Get
      Return _Transaction
    End Get
    Set(ByVal value As cTransaction)
      _Transaction = value
    End Set
  End Property
  Public Property ThisPaymentType() As cTransactionPayment
    Get
      Return _PaymentType
    End Get
    Set(ByVal Value As cTransactionPayment)
      _PaymentType = Value
    End Set
  End Property

  Public Property BondType() As cBondType
    Get
      Return CaseBond.BondType
    End Get
    Set(ByVal Value As cBondType)

    End Set
  End Property
  Public Property Charge() As cCaseCharge
    Get
      ' Returns Nothing when there is no bond. The setter does nothing in that case.
      If Not CaseBond Is Nothing Then
        Charge = CaseBond.CaseCharge
      Else
        Charge = Nothing
      End If
    End Get
    Set(ByVal Value As cCaseCharge)

      If Not CaseBond Is Nothing Then
        CaseBond.CaseCharge = Value
      End If
    End Set
  End Property
  Public Property InitialStatuteID() As Integer
    Get
      ' When the bond has no charge, the getter returns the Integer default of 0 and the setter is
      ' ignored. A successful set also refreshes the security-dependent controls.
      If Not CaseBond.CaseCharge Is Nothing Then
        InitialStatuteID = CaseBond.CaseCharge.InitialStatuteID
      End If
    End Get
    Set(ByVal Value As Integer)
      If Not CaseBond.CaseCharge Is Nothing Then
        CaseBond.CaseCharge.InitialStatuteID = Value
        Me.SetPertinentControls()
      End If
    End Set
  End Property

  Public ReadOnly Property ParentBondManagement() As ucBondManagement
    Get
      '' walk the parents of this control to see if any of them are of type 
      '' bond management control and if we find one return it. If we don't find one
      '' by the end of this loop the return will be nothing.
      Dim uctl As Control = Me.Parent
      ' Climbs the parent chain and returns the nearest enclosing bond management control. If none
      ' is found before the top, it returns Nothing.
      While (uctl IsNot Nothing)
        If TypeOf uctl Is ucBondManagement Then
          Return DirectCast(uctl, ucBondManagement)
        Else
          uctl = uctl.Parent
        End If
      End While
      Return Nothing
    End Get
  End Property

#End Region


End Class
