Imports System.Data
Imports DisableComboItemTest
Imports MicroFour.StrataFrame.Application

Public Class StartTests
    <Fact>
    Public Sub RunApplicationOpensMainFormAndReturnsWhenItCloses()
        ' No products are needed; the test only checks that the main form opens.
        MakeDatabase()
        ' AppMain.Main wires these and ends the process after RunApplication, so the test wires them.
        Dim handlers As New Dictionary(Of String, String) From {
            {"ShowGateway", "ShowGateway"}, {"InitializingApplication", "InitApplication"},
            {"SetDataSources", "SetDataSources"}, {"UnhandledExceptionFound", "UnhandledExceptionFound"},
            {"ShowLoginAndInitializeForm", "ShowLoginAndInitMainForm"}}
        ' AppMain's handlers are private and Shared, so they are found with NonPublic and Static,
        ' and are added to the Shared events with a Nothing target.
        For Each handler In handlers
            Dim applicationEvent = GetType(StrataFrameApplication).GetEvent(handler.Key)
            Dim method = GetType(AppMain).GetMethod(handler.Value, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
            applicationEvent.AddEventHandler(Nothing, [Delegate].CreateDelegate(applicationEvent.EventHandlerType, method))
        Next
        Dim shown As Form = Nothing
        ' Idle fires once Application.Run's message loop is running with the main form open.
        ' Closing that form ends Run, which lets RunApplication return.
        Dim closeMainForm As EventHandler = Sub(sender, e)
                                                shown = Application.OpenForms(0)
                                                shown.Close()
                                            End Sub
        AddHandler Application.Idle, closeMainForm
        Try
            StrataFrameApplication.RunApplication()
        Finally
            ' Removing the handler keeps it from closing forms in later tests that run a message
            ' loop.
            RemoveHandler Application.Idle, closeMainForm
        End Try
        Assert.IsType(Of MainForm)(shown)
    End Sub

    <Fact>
    Public Sub FillTopNReadsThatManyRowsInTableOrder()
        ' The rows go in as 3, 1, 2, so the expected {3, 1} is the first two rows in table order,
        ' not sorted by key.
        MakeDatabase({3, "C3", "Gizmo", True}, {1, "A1", "Widget", True}, {2, "B2", "Gadget", False})
        Dim products As New ProductsBO()
        products.FillTopN(2)
        Assert.Equal({3, 1}, products.CurrentRow.Table.Rows.Cast(Of DataRow).Select(Function(row) CInt(row("prod_pk"))))
        ' FillDataTable leaves the object on the first row, so it shows Gizmo.
        Assert.Equal("Gizmo", products.prod_Name)
    End Sub

    <Fact>
    Public Sub FillTopNWithNegativeCountFails()
        MakeDatabase({1, "A1", "Widget", True})
        ' If -1 reaches the SQL as "Top -1", the \d+ in ToLimit doesn't match, and SQLite refuses
        ' the TOP that is left in the query.
        Assert.ThrowsAny(Of Exception)(Sub() Call New ProductsBO().FillTopN(-1))
    End Sub
End Class
