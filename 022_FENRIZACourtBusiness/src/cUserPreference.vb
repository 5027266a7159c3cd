' A user's preferences (tblUserPreference): grid layouts, window sizes, the default cashier
' location of a workstation and the yes/no choices of the options screen, each by element name.
Namespace FENRIZA.Court.Business

    Partial Public Class cUserPreferences

        ''' <summary>
        ''' Ignores case and looks only at preferences already loaded; the first wins when a name
        ''' repeats.
        ''' </summary>
        Public Function GetByElementName(ByVal pElementName As String) As cUserPreference
            Return Me.FirstOrDefault(Function(p) String.Equals(p.ElementName, pElementName, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Stores a new preference of the signed-in user and adds it.</summary>
        Public Function CreateNewPreference(ByVal pElementName As String, ByVal pElementData As Object, ByVal pElementType As Type) As cUserPreference
            ' The row is stored before it is added, so asking for a missing name through
            ' GetOrCreatePreference writes to the database at once. UserID is 0 when nobody is
            ' signed in.
            Dim lPreference As New cUserPreference(_DB)
            lPreference.UserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            lPreference.ElementName = pElementName
            ' Keeps the type's full name, for example "System.Boolean".
            lPreference.ElementType = If(pElementType Is Nothing, "", pElementType.FullName)
            lPreference.ElementData = CStrFromObj(pElementData)
            lPreference.Save()
            Add(lPreference)
            Return lPreference
        End Function

        Public Function GetOrCreatePreference(ByVal pElementName As String, ByVal pDefault As Object, ByVal pElementType As Type) As cUserPreference
            ' The second operand is evaluated only when the lookup gives Nothing, so a preference
            ' is created and saved only for a name not yet loaded.
            Return If(GetByElementName(pElementName), CreateNewPreference(pElementName, pDefault, pElementType))
        End Function

        ''' <summary>This workstation's default cashier location ("computer|code"); Nothing when it has none.</summary>
        Public Function GetCurrentDefaultCashierLocation() As cUserPreference
            ' The bar after the machine name keeps workstation "PC1" from matching data "PC10|…";
            ' a Nothing ElementData counts as empty and never matches.
            Return Me.FirstOrDefault(Function(p) String.Equals(p.ElementName, "DefaultCashierLocation", StringComparison.OrdinalIgnoreCase) AndAlso If(p.ElementData, "").StartsWith(Environment.MachineName & "|", StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The preference that holds the most recently opened cases.</summary>
        Public Function GetMROCases() As cUserPreference
            Return GetOrCreatePreference("MROCases", "", GetType(String))
        End Function

        ''' <summary>
        ''' A missing preference reads as False, and reading never creates a row.
        ''' </summary>
        Private Function GetFlag(ByVal pElementName As String) As Boolean
            Dim lPreference As cUserPreference = GetByElementName(pElementName)
            Return lPreference IsNot Nothing AndAlso CBoolFromObj(lPreference.ElementData)
        End Function

        ''' <summary>
        ''' For a missing name the row is saved twice, first when it is created and then with the
        ''' text True or False set here.
        ''' </summary>
        Private Sub SetFlag(ByVal pElementName As String, ByVal pValue As Boolean)
            Dim lPreference As cUserPreference = GetOrCreatePreference(pElementName, pValue, GetType(Boolean))
            lPreference.ElementData = pValue.ToString
            lPreference.Save()
        End Sub

        ''' <summary>
        ''' Each flag is backed by a preference row of the same name: reading never writes, and
        ''' setting always saves.
        ''' </summary>
        Public Property AutoLabelPrint As Boolean
            Get
                Return GetFlag("AutoLabelPrint")
            End Get
            Set(ByVal value As Boolean)
                SetFlag("AutoLabelPrint", value)
            End Set
        End Property

        Public Property NewCaseOpenInTabs As Boolean
            Get
                Return GetFlag("NewCaseOpenInTabs")
            End Get
            Set(ByVal value As Boolean)
                SetFlag("NewCaseOpenInTabs", value)
            End Set
        End Property

        Public Property NewCaseOpenInList As Boolean
            Get
                Return GetFlag("NewCaseOpenInList")
            End Get
            Set(ByVal value As Boolean)
                SetFlag("NewCaseOpenInList", value)
            End Set
        End Property

        Public Property TimeStampEnabled As Boolean
            Get
                Return GetFlag("TimeStampEnabled")
            End Get
            Set(ByVal value As Boolean)
                SetFlag("TimeStampEnabled", value)
            End Set
        End Property

        Public Property UseBufferTransferMethod As Boolean
            Get
                Return GetFlag("UseBufferTransferMethod")
            End Get
            Set(ByVal value As Boolean)
                SetFlag("UseBufferTransferMethod", value)
            End Set
        End Property

        Public Property ImageFitHeight As Boolean
            Get
                Return GetFlag("ImageFitHeight")
            End Get
            Set(ByVal value As Boolean)
                SetFlag("ImageFitHeight", value)
            End Set
        End Property

    End Class

End Namespace
