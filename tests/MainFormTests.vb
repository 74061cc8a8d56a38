Imports System.Drawing
Imports System.Reflection
Imports DisableComboItemTest

''' <summary>
''' Load Products, the owner-drawn list and choosing a product, through MainForm as the program
''' builds it, on Widget (active), Gadget (inactive) and Gizmo (active).
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so each test gets its own form and
    ''' its own freshly made database.
    ''' </summary>
    Private ReadOnly form As New MainForm()

    Public Sub New()
        ' The first combo entry is "(None)", so here entry n is the product whose prod_pk is n: 1
        ' Widget, 2 Gadget, 3 Gizmo.
        MakeDatabase({1, "A1", "Widget", True}, {2, "B2", "Gadget", False}, {3, "C3", "Gizmo", True})
        form.Show()
        ' The form is shown first because PerformClick raises Click only when the button can be
        ' selected, which needs it visible.
        CType(form.Controls("btnLoadProducts"), Button).PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private ReadOnly Property Products As ComboBox
        Get
            Return CType(form.Controls("cboProducts"), ComboBox)
        End Get
    End Property

    Private ReadOnly Property SelectedProduct As String
        Get
            Return form.Controls("txtSelectedProduct").Text
        End Get
    End Property

    <Fact>
    Public Sub LoadProductsListsNoneThenEachProduct()
        ' Each entry reads "[SKU]:  Name  (IsActive)", with two spaces around the name.
        Assert.Equal({"(None)", "[A1]:  Widget  (True)", "[B2]:  Gadget  (False)", "[C3]:  Gizmo  (True)"},
                     Products.Items.Cast(Of Object).Select(Function(item) Products.GetItemText(item)))
    End Sub

    <Fact>
    Public Sub ActiveEntriesAreDrawnDarkBlueAndInactiveOnesDarkRed()
        ' Entry 1 is Widget (active) and entry 2 is Gadget (inactive).
        Assert.True(Drawn(1).Contains(Color.DarkBlue.ToArgb()))
        Assert.False(Drawn(1).Contains(Color.DarkRed.ToArgb()))
        Assert.True(Drawn(2).Contains(Color.DarkRed.ToArgb()))
        Assert.False(Drawn(2).Contains(Color.DarkBlue.ToArgb()))
        ' An owner-drawn combo paints with index -1 when it has no item to show: nothing is drawn.
        Assert.Equal({0}, Drawn(-1))
    End Sub

    ''' <summary>The colours of the pixels that the combo's DrawItem paints for an entry.</summary>
    Private Function Drawn(ByVal index As Integer) As HashSet(Of Integer)
        Using bitmap As New Bitmap(300, 20), graphics As Graphics = Graphics.FromImage(bitmap)
            ' DrawItemState.None draws the entry as unselected.
            Dim e As New DrawItemEventArgs(graphics, Products.Font, New Rectangle(0, 0, 300, 20), index, DrawItemState.None)
            ' OnDrawItem is protected, so it is called through reflection; it raises the combo's
            ' DrawItem without needing a screen.
            GetType(ComboBox).GetMethod("OnDrawItem", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Products, {e})
            ' A new bitmap is all transparent, ARGB 0, so a paint that draws nothing leaves the
            ' set as {0}.
            Return New HashSet(Of Integer)(From x In Enumerable.Range(0, 300) From y In Enumerable.Range(0, 20) Select bitmap.GetPixel(x, y).ToArgb())
        End Using
    End Function

    <Fact>
    Public Sub ActiveChoiceFillsSelectedProductAndInactiveOneGoesBack()
        ' Gizmo is active, so the choice stands and its text is copied.
        Products.SelectedIndex = 3
        Assert.Equal("[C3]:  Gizmo  (True)", SelectedProduct)
        ' Gadget is inactive, so the combo goes back to the last active entry, and the text is
        ' left unchanged.
        Products.SelectedIndex = 2
        Assert.Equal(3, Products.SelectedIndex)
        Assert.Equal("[C3]:  Gizmo  (True)", SelectedProduct)
    End Sub

    <Fact>
    Public Sub InactiveChoiceBeforeAnyActiveGoesBackToFirstEntry()
        ' No active entry has been chosen before, so the combo falls back to entry 0, "(None)",
        ' and the text stays empty.
        Products.SelectedIndex = 2
        Assert.Equal(0, Products.SelectedIndex)
        Assert.Equal("", SelectedProduct)
    End Sub
End Class
