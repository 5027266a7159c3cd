' A bond's details: the defendant's address on it, what was released of it, a motion to set aside
' its forfeiture, and the bonds issued on a general receipt.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond

        <DBColumn("nvarchar", 255)>
        Public Overridable Property DefendantAddress1 As String
            Get
                Return CStrFromObj(GetValue("DefendantAddress1"))
            End Get
            Set(ByVal value As String)
                SetValue("DefendantAddress1", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Overridable Property DefendantAddress2 As String
            Get
                Return CStrFromObj(GetValue("DefendantAddress2"))
            End Get
            Set(ByVal value As String)
                SetValue("DefendantAddress2", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Overridable Property DefendantCity As String
            Get
                Return CStrFromObj(GetValue("DefendantCity"))
            End Get
            Set(ByVal value As String)
                SetValue("DefendantCity", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Overridable Property DefendantState As String
            Get
                Return CStrFromObj(GetValue("DefendantState"))
            End Get
            Set(ByVal value As String)
                SetValue("DefendantState", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Overridable Property DefendantZip As String
            Get
                Return CStrFromObj(GetValue("DefendantZip"))
            End Get
            Set(ByVal value As String)
                SetValue("DefendantZip", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Overridable Property DefendantCountry As String
            Get
                Return CStrFromObj(GetValue("DefendantCountry"))
            End Get
            Set(ByVal value As String)
                SetValue("DefendantCountry", value)
            End Set
        End Property

        ''' <summary>
        ''' UndoReleasePaidAmount adds this back onto BondAmountAvailable and then sets it to 0, so
        ''' a second undo in a row adds nothing.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property BondAmountReleased As Decimal
            Get
                Return CDecFromObj(GetValue("BondAmountReleased"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("BondAmountReleased", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property MotionToSetAsideAmount As Decimal
            Get
                Return CDecFromObj(GetValue("MotionToSetAsideAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("MotionToSetAsideAmount", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property MotionToSetAsideDate As Date
            Get
                Return CDateFromObj(GetValue("MotionToSetAsideDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is treated as "no date" and written as a null.
                ' UndoMotionToSetAside tests for MinValue to tell whether a motion date was set.
                SetValue("MotionToSetAsideDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        Public ReadOnly Property BondTypeCode As String
            Get
                ' Empty string when the bond has no type, so callers get "" rather than Nothing.
                Return If(BondType Is Nothing, "", BondType.BondTypeCode)
            End Get
        End Property

        ''' <summary>
        ''' A motion to set the forfeiture aside for pAmount (0: the estreature is set aside in
        ''' full): the bond is no longer forfeited and what the motion leaves is available.
        ''' </summary>
        Public Sub MotionToSetAside(ByVal pAmount As Decimal)
            MotionToSetAsideAmount = pAmount
            MotionToSetAsideDate = _DB.GetCurrentDateTime
            ' The forfeit date is cleared before the status is recomputed, so
            ' SetPostedOrUnpostedStatus runs on the bond without its forfeiture.
            ForfeitDate = Date.MinValue
            SetPostedOrUnpostedStatus()
            ' Saves at once, unlike UndoReleasePaidAmount, which saves only when asked.
            Save()
        End Sub

        Public Sub UndoMotionToSetAside()
            ' Puts the forfeiture back at the motion's date, or at the current time if no motion
            ' date was set. It must run before the next lines clear MotionToSetAsideDate.
            ForfeitDate = If(MotionToSetAsideDate = Date.MinValue, _DB.GetCurrentDateTime, MotionToSetAsideDate)
            MotionToSetAsideAmount = 0D
            MotionToSetAsideDate = Date.MinValue
            ' A surety bond goes back to ESTREATUREUNPAID, the same status UndoPayEstreature sets.
            ' Any other bond goes back to FORFEITED.
            SetStatus(If(SuretyBondBehavior, "ESTREATUREUNPAID", "FORFEITED"))
            Save()
        End Sub

        ''' <summary>Bonds issued on a general receipt (no issued receipt yet, issued status) take the receipt's transaction.</summary>
        Public Shared Sub AssignTransactionIDForIssuedBonds(ByVal pTransactionID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing)
            Dim lDB As FENRIZADataBase = DB(pDB)
            Dim lIssued As cBondStatus = Nothing
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            If lGlobals IsNot Nothing Then lIssued = lGlobals.BondStatuses.GetByBondStatus("ISSUED")
            ' Without the global lists or an ISSUED status, nothing is updated, rather than
            ' running the update with an unknown status id.
            If lIssued Is Nothing Then Exit Sub
            ' Updates every row in the table that is currently ISSUED and has no transaction yet
            ' (null or 0), not just one bond. Bonds already tied to a receipt keep theirs.
            lDB.ExecuteNonQuery(Command(lDB, "UPDATE tblCaseBond SET IssuedBondTransactionID = @ID WHERE (IssuedBondTransactionID IS NULL OR IssuedBondTransactionID = 0) AND CurrentBondStatusID = @Issued",
                "@ID", pTransactionID, "@Issued", lIssued.BondStatusID))
        End Sub

        Public Shared Sub UnAssignTransactionIDForIssuedBonds(ByVal pTransactionID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing)
            Dim lDB As FENRIZADataBase = DB(pDB)
            ' Clears every bond pointing at the transaction, whatever its status. Because the
            ' assign method treats null as unassigned, those bonds become candidates for the next
            ' assignment again.
            lDB.ExecuteNonQuery(Command(lDB, "UPDATE tblCaseBond SET IssuedBondTransactionID = NULL WHERE IssuedBondTransactionID = @ID", "@ID", pTransactionID))
        End Sub

    End Class

End Namespace
