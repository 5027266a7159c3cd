' Adds a Friend enum of eight tab identifiers to the partial frmNewCase form.
Imports CORBizRules
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports FENRIZA.Court
Imports FENRIZA.Court.Smart
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.DAL
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Utils
Imports FENRIZA.Utils.Core
Imports FENRIZA.Utils.Windows
Imports FENRIZA.Utils.Extensions
Imports FENRIZA.Utils.Windows.Extensions
Imports GAWeaponsLicense


Partial Public Class frmNewCase
	Inherits FENRIZA.DradaNo.FENRIZAForm

	''' <summary>
	''' Members get implicit values 0 to 7 in declaration order, so reordering or inserting a member
	''' shifts every later value.
	''' </summary>
	Friend Enum eTab
		CaseInfo
		Foreclosure
		Charges
		CaseFees
		Citations
		Events
		Dockets
		CoDefendants
	End Enum


End Class
