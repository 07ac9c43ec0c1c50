' Declares part of a form that implements IPSRecordListForm and holds one event-bound grid field.
Option Strict Off
Option Explicit On

Imports User.PSNote
Imports ReportSetup
Imports ComFun
Imports Order

Partial Public Class frmPrepayCardToSupplyListForm
	Inherits System.Windows.Forms.Form
	Implements IPSRecordListForm

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive this grid's events.
    ''' </summary>
    Public WithEvents vsStatus As PSFlexGrid
End Class
