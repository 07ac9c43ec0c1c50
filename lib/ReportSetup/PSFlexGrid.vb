''' <summary>The grid the program's forms place on themselves: a C1FlexGrid a designer can add to its components.</summary>
Public Class PSFlexGrid
    Inherits C1.Win.C1FlexGrid.C1FlexGrid

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New()
        If Not container Is Nothing Then container.Add(Me)
    End Sub
End Class
