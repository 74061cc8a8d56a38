Option Strict On
Option Explicit On

Imports System.Data

Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Configuration
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms

''' <summary>
''' Shows products in an owner-drawn combo box, with active ones in bold dark blue and inactive ones
''' in dark red. Choosing an inactive one puts back the last active choice.
''' </summary>
Public Class MainForm

    '-----------------------------------------------------------------------
    ' Demonstrate disabling specific items combobox.
    '
    ' IMPORTANT!
    '
    ' When populating combobox lists that contain key/display pairs, you should 
    ' ALWAYS use ComboBox.ValueMember instead of ComboBox.SelectedIndex whenever
    ' possible.  Using SelectedIndex will bite you every time.
    '-----------------------------------------------------------------------

    ' object instance that will maintain the list items in memory:
    Private Property Products() As ProductsBO

    ' so we can restore the selected index when user selects a disabled item:
    Private Property LastProductIndex() As Integer

    '-----------------------------------------------------------------------
    ' 1. Populate the combobox list via data binding to an object.
    '-----------------------------------------------------------------------
    Private Sub btnLoadProducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadProducts.Click
        ' load some data in memory:
        Me.Products = New ProductsBO
        ' Products must be replaced and filled before Requery. ListPopulating hands this instance
        ' to the list, and the draw and selection handlers look up keys in it.
        Me.Products.FillTopN(25)

        ' populate the combo/list box by requerying the underlying list data source object:
        Me.cboProducts.Requery()
    End Sub

    '-----------------------------------------------------------------------
    ' 2. Set the display characteristics for each list item, 
    '    including alternating background images, text fonts, etc.
    '-----------------------------------------------------------------------
    Private Sub cboProducts_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboProducts.DrawItem
        ' The combo also paints with index -1 when it has no item to show, as while the list is empty.
        If e.Index < 0 Then Exit Sub
        ' Each list item is a DataRowView. The key comes from its "Value" column and the text from
        ' its "display" column. The top-most "(None)" entry is also a list item, with value "0".
        Dim prodPk As Integer = CType(CType(Me.cboProducts.Items(e.Index), DataRowView)("Value"), Integer)
        Dim prodIsActive As Boolean = False
        ' SeekToPrimaryKey moves the current record of Products, so drawing an item also changes
        ' which record prod_IsActive and the other fields read. A key with no match leaves
        ' prodIsActive False, and that item is drawn as inactive.
        If Me.Products.SeekToPrimaryKey(prodPk) Then prodIsActive = Me.Products.prod_IsActive

        ' *** IMPORTANT ***
        ' We've got more work to do here!
        '
        ' We've populated the ComboBox with data but we haven't yet configured
        ' the control's appearance for each item, based on whether the items
        ' is active or inactive.  We said that we want to make it crystal clear
        ' to the user which items are unavailable for selection, and we've
        ' decided that we don't like the Windows-standard treatment of graying
        ' out the text for inactive items.
        '
        ' Therefore, we must write code to override the Paint event of each 
        ' combobox item.  This allows us to specify how each item within the
        ' list will display.  To do this is pretty easy.  Since we've set the
        ' ComboBox.DrawMode property to "OwnerDrawFixed" within the Designer,
        ' the ComboBox will fire the .DrawItem() event.  In that event, we can
        ' change whatever attributes we need in order to provide a more tailored
        ' and user-friendly appearance to the data.

        ' draw the background:
        e.DrawBackground()

        ' initialize reusable constants so that we can call out the main
        ' point of this sample code more clearly, in the next logic block:
        Dim activeForeColor As Drawing.Color = Drawing.Color.DarkBlue
        Dim inactiveForeColor As Drawing.Color = Drawing.Color.DarkRed
        ' Bold is derived from the item's own font, so active items keep its family and size.
        Dim activeFont As Drawing.Font = New Drawing.Font(e.Font, Drawing.FontStyle.Bold)
        Dim foreColor As System.Drawing.Color
        Dim itemFont As System.Drawing.Font

        ' *** HOW TO USE YOUR BUSINESS LOGIC:
        '
        ' Here's where you specify how you'll identify which items
        ' are inactive and which ones are active.  Here, we're using
        ' the test of simply whether the item is active.  This, of course,
        ' is based on your business logic and stored-procedure return values.
        If prodIsActive Then
            foreColor = activeForeColor
            itemFont = activeFont
        Else
            foreColor = inactiveForeColor
            ' Inactive items keep the standard font, so only the colour marks them.
            itemFont = e.Font
        End If

        ' draw the text:
        Using myBrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(foreColor)
            ' With the designer's FormatString, {0} is prod_Name, {1} is prod_SKU and {2} is
            ' prod_IsActive. An active product Widget with SKU A1 reads "[A1]:  Widget  (True)".
            e.Graphics.DrawString(CType(Me.cboProducts.Items(e.Index), DataRowView)("display").ToString _
                            , itemFont _
                            , myBrush _
                            , e.Bounds)
        End Using
        activeFont.Dispose()

        ' draw focus rectangles, if applicable:
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' Only the selected item gets the focus rectangle.
            e.DrawFocusRectangle()
        End If

    End Sub

    ' ------------------------------------------------------------------------------------------
    ' 3. Specify the displayed list of items added to the combobox:
    ' ------------------------------------------------------------------------------------------
    Private Sub cboProducts_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles cboProducts.ListPopulating
        ' in this example, we're using the product record collection as the list data source:
        e.Parameters(0).Value = Me.Products

        ' tell the business object to simply display all of the records in that collection:
        e.Parameters(1).Value = BusinessCloneDataType.AllData
    End Sub

    '-----------------------------------------------------------------------
    ' 4. If the user selects an item that is not available for selection
    '    as established in Step 2., then restore the selected index to
    '    the last item selected from the list.
    '-----------------------------------------------------------------------
    Private Sub cboProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProducts.SelectedIndexChanged
        ' With the selection cleared, the index is -1 and there is no item to inspect.
        If Me.cboProducts.SelectedIndex < 0 Then Exit Sub
        ' INSPECT THE CURRENT RECORD AS THE COMBOBOX/LIST INDEX CHANGES:
        ' Get the primary key value of the selected list item:
        Dim prodPk As Integer = CType(CType(Me.cboProducts.Items(Me.cboProducts.SelectedIndex), DataRowView)("Value"), Integer)
        ' Manually seek the active record to match the record selected within the combobox list.
        ' Then inspect the "IsActive" flag that the stored procedure should return in each record.
        Dim prodIsActive As Boolean = False
        ' Setting SelectedIndex in the Else branch raises this handler again for the restored
        ' item, so the check runs again. LastProductIndex stays 0 until an active item is chosen,
        ' so until then the first list entry is the fallback.
        If Me.Products.SeekToPrimaryKey(prodPk) Then prodIsActive = Me.Products.prod_IsActive

        ' NOTE:
        ' Since the combobox list data source might return multiple fields (columns),
        ' the .Text and .SelectedText properties will be empty prior to the 
        ' ComboBox.DropDown event.  Therefore, you should not subclass the DropDown 
        ' event to perform any code.  You should, instead, use the .SelectedIndexChanged
        ' to handle your logic.

        If prodIsActive Then
            ' assign selected text for use in other parts of the form:
            Me.txtSelectedProduct.Text = Me.cboProducts.Text

            ' save the current index as the last valid selection:
            Me.LastProductIndex = Me.cboProducts.SelectedIndex
        Else
            ' this item is not available for selection, so restore
            ' the prior index:
            Me.cboProducts.SelectedIndex = Me.LastProductIndex
        End If
    End Sub

End Class
