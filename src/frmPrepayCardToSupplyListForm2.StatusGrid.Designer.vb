Partial Class frmPrepayCardToSupplyListForm2
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    Public WithEvents vsStatus As ReportSetup.PSFlexGrid
End Class
