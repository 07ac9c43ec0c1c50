''' <summary>
''' What every test class stands on: a new database file made from database/schema.sql for each test, deleted with
''' the forms the test left open; and, where a class asks for it, message boxes closed and their texts kept, so that
''' one fails a test instead of blocking it.
''' </summary>
Public MustInherit Class TestDatabase
    Implements IDisposable

    Protected ReadOnly DbFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "PrepayCardTest" & Guid.NewGuid().ToString("N") & ".db")
    Protected ReadOnly Messages As New List(Of String)
    Private WithEvents mTimer As New Timer With {.Interval = 50}

    Protected Sub New()
        ComFun.ModuleCommonFunction.ConnectionString = "Data Source=" & DbFile
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        IO.File.Delete(DbFile)
    End Sub

    Protected Shared Sub Exec(ByVal ParamArray Sql() As String)
        For Each s As String In Sql
            Assert.True(ComFun.ModuleCommonFunction.ExecuteCommand(s), s)
        Next
    End Sub

    ''' <summary>The first column of a query's rows.</summary>
    Protected Shared Function Column(ByVal Sql As String) As Object()
        Return ComFun.ModuleCommonFunction.GetDataSet(Sql).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) r(0)).ToArray()
    End Function

    ''' <summary>The first value of a query.</summary>
    Protected Shared Function Scalar(ByVal Sql As String) As Object
        Return Column(Sql)(0)
    End Function

    Protected Sub CollectMessageBoxes()
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Modal Then Continue For
            Messages.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
            f.Close()
        Next
    End Sub
End Class
