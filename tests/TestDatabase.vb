Imports System.Reflection
Imports C1.Win.C1FlexGrid

''' <summary>
''' What every test class stands on: a new database file made from database/schema.sql for each test, deleted with
''' the forms the test left open; and, where a class asks for it, message boxes closed and their texts kept, so that
''' one fails a test instead of blocking it. And the reach into a form that tests share: its controls and handlers, a
''' grid's rows, a message box answered.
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

    ''' <summary>A control of a form, public or not: a property (the Designer's Friend WithEvents), else a field.</summary>
    Protected Shared Function Ctl(ByVal frm As Object, ByVal Name As String) As Object
        Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p As PropertyInfo = frm.GetType().GetProperty(Name, Flags)
        If p IsNot Nothing Then Return p.GetValue(frm, Nothing)
        Return frm.GetType().GetField(Name, Flags).GetValue(frm)
    End Function

    ''' <summary>Runs a method of a form, public or not; a Handles handler given no arguments runs as the click on its control does.</summary>
    Protected Shared Function Run(ByVal frm As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim m As MethodInfo = frm.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If Args.Length = 0 AndAlso m.GetParameters().Length = 2 Then Args = New Object() {Nothing, EventArgs.Empty}
        Return m.Invoke(frm, Args)
    End Function

    ''' <summary>The row of a grid whose column Key holds Value.</summary>
    Protected Shared Function RowOf(ByVal vs As C1FlexGrid, ByVal Key As String, ByVal Value As String) As Integer
        Dim r As Integer = Enumerable.Range(vs.Rows.Fixed, vs.Rows.Count - vs.Rows.Fixed).FirstOrDefault(Function(i) Convert.ToString(vs.GetData(i, Key)) = Value)
        Assert.True(r > 0, Key & " " & Value)
        Return r
    End Function

    Protected Shared Sub Sum(ByVal Expected As Double, ByVal vs As C1FlexGrid, ByVal Row As Integer, ByVal Col As String)
        Assert.Equal(Expected, CDbl(vs.GetData(Row, Col)), 2)
    End Sub

    ''' <summary>Runs Act, answering the message box it shows; returns the message, Nothing when it shows none.</summary>
    Protected Shared Function Answered(ByVal Act As Action, Optional ByVal Answer As DialogResult = DialogResult.OK) As String
        Dim sText As String = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' Mono's message box is a form that keeps its message in msgbox_text.
                               Dim f As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = "MessageBoxForm")
                               If f Is Nothing Then Exit Sub
                               sText = CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                               f.DialogResult = Answer
                           End Sub
        t.Start()
        Act()
        t.Dispose()
        Return sText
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
