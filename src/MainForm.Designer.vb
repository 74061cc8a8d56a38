<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim defaultValues As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.cboProducts = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.btnLoadProducts = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.txtSelectedProduct = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.SuspendLayout()
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Test of how to disable individual items within a combobox."
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PrimaryGradient = System.Drawing.Color.RosyBrown
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.SecondaryGradient = System.Drawing.Color.MistyRose
        Me.GradientFormHeader1.Size = New System.Drawing.Size(446, 60)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.Title = "Test Disabling Combobox Items"
        Me.GradientFormHeader1.TitleShadowColor = System.Drawing.Color.WhiteSmoke
        '
        'cboProducts
        '
        Me.cboProducts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProducts.BusinessObjectEvaluated = True
        Me.cboProducts.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboProducts.DropDownHeight = 200
        Me.cboProducts.FormattingEnabled = True
        Me.cboProducts.IntegralHeight = False
        Me.cboProducts.Location = New System.Drawing.Point(71, 121)
        Me.cboProducts.Name = "cboProducts"
        Me.cboProducts.ParentContainer = Me
        Me.cboProducts.PopulateOnFormLoad = MicroFour.StrataFrame.UI.PopulateOnLoadOptions.Default
        defaultValues.BusinessObjectType = "DisableComboItemTest.ProductsBO"
        defaultValues.DisplayFieldNames.AddRange(New String() {"prod_Name", "prod_SKU", "prod_IsActive"})
        defaultValues.DropDownFormatString = ""
        defaultValues.FormatString = "[{1}]:  {0}  ({2})"
        defaultValues.MethodToExecute = "CopyDataFrom;MicroFour.StrataFrame.Business.BusinessLayerBase,MicroFour.StrataFrame.Busin" & _
            "ess.BusinessCloneDataType"
        defaultValues.ValueMember = "prod_pk"
        Me.cboProducts.PopulationDataSourceSettings = defaultValues
        Me.cboProducts.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.BusinessObject
        Me.cboProducts.Size = New System.Drawing.Size(363, 21)
        Me.cboProducts.Sorted = False
        Me.cboProducts.TabIndex = 1
        Me.cboProducts.TopMostItem.TopMostDescription = "(None)"
        Me.cboProducts.TopMostItem.TopMostValue = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(13, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Products:"
        '
        'btnLoadProducts
        '
        Me.btnLoadProducts.Location = New System.Drawing.Point(71, 79)
        Me.btnLoadProducts.Name = "btnLoadProducts"
        Me.btnLoadProducts.ParentContainer = Me
        Me.btnLoadProducts.Size = New System.Drawing.Size(125, 23)
        Me.btnLoadProducts.TabIndex = 3
        Me.btnLoadProducts.Text = "Load Products"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(13, 172)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Selected Product:"
        '
        'txtSelectedProduct
        '
        Me.txtSelectedProduct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSelectedProduct.BindingEditable = True
        Me.txtSelectedProduct.BusinessObjectEvaluated = True
        Me.txtSelectedProduct.Enabled = False
        Me.txtSelectedProduct.Location = New System.Drawing.Point(111, 169)
        Me.txtSelectedProduct.Name = "txtSelectedProduct"
        Me.txtSelectedProduct.Size = New System.Drawing.Size(323, 20)
        Me.txtSelectedProduct.TabIndex = 5
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 374)
        Me.Controls.Add(Me.txtSelectedProduct)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnLoadProducts)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboProducts)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "MainForm"
        Me.ShowInTaskbar = True
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Main Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cboProducts As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents btnLoadProducts As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtSelectedProduct As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
End Class
