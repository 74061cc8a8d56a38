' Maps one products table onto a data-bound business object. Typed properties read and write
' columns of the current row, while shared lookups describe each field's name, database type,
' length and enum value to the base business layer. The shared constructor builds those lookups
' once. Every constructor calls InitializeComponent and then AddHandlers. Nested descriptor
' classes expose each column as a bindable property by routing through the typed properties.
' FillTopN builds a row-limited select over TableName. Adding a column means updating the enum,
' property, descriptor, schema, field-name string and each lookup together.
Imports System.Data.SqlClient.SqlCommand

<Global.System.Serializable> Partial Public Class ProductsBO
    Inherits MicroFour.StrataFrame.Business.BusinessLayer
    
#Region " Component Designer Generated Code "
    
    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    
    ''' <summary>
    ''' Standard designer dispose pattern. The container is released only on a managed dispose, when
    ''' disposing is True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call sits outside both checks, so the base layer is torn down even when
        ' components is Nothing or disposing is False.
        MyBase.Dispose(disposing)
    End Sub
    
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    
    <System.Diagnostics.DebuggerNonUserCode()> _
   Private Sub InitializeComponent()
        'CODEGEN: This procedure is required by the Component Designer
        'Do not modify
    End Sub
    
#End Region
    
    ''' <summary>
    ''' Pass-through override whose only effect is its attributes. Browsable(False) keeps it off the
    ''' property grid, and Hidden stops the designer from writing it into generated code. The value
    ''' itself still lives in the base.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set(ByVal value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
            MyBase.RequiredFields = value
        End Set
    End Property

    ''' <summary>
    ''' Same pass-through pattern as RequiredFields: it hides the parent relationship from the
    ''' designer while the base class stores it.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
            MyBase.ParentRelationship = value
        End Set
    End Property

    ''' <summary>
    ''' One member per column in column order, plus CUSTOM_FIELD, which has no column but is
    ''' registered in _FieldEnums. GetFieldEnumType hands this enum out, and it is the type
    ''' parameter of the field-security event args, so a new member needs matching string entries in
    ''' the shared constructor.
    ''' </summary>
    Public Enum ProductsBOFieldNames
        prod_pk
        prod_SKU
        prod_Name
        prod_Desc
        prod_Price
        prod_Image
        prod_IsActive
        prod_Created
        prod_Version
        CUSTOM_FIELD
    End Enum
    
#Region " Constructor(s) "
    ''' <summary>
    ''' Each of the three constructors calls AddHandlers once. Every call subscribes the handlers
    ''' again, so a second call would make each event run them twice.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandlers()
    End Sub
    ''' <summary>
    ''' Designer constructor: it registers this object with the hosting container before
    ''' initialization, so its lifetime follows that container.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Container.Add(Me)
        InitializeComponent()
        AddHandlers()
    End Sub
    ''' <summary>
    ''' Serialization constructor. The base rebuilds state from info and context, then handlers are
    ''' attached here just as in the other constructors.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        InitializeComponent()
        AddHandlers()
    End Sub
    ''' <summary>
    ''' Subscribes the private handlers below to the base events CheckRulesOnCurrentRow and
    ''' SetDefaultValues. The subscriptions belong to this instance only.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler CheckRulesOnCurrentRow, AddressOf ProductsBO_CheckRulesOnCurrentRow
        AddHandler SetDefaultValues, AddressOf ProductsBO_SetDefaultValues
    End Sub
#End Region

    ''' <summary>
    ''' Loads at most numberToFill rows from the table. For numberToFill = 5 the text is "Select Top
    ''' 5 *", a line break, then "From Products", followed by another line break. A value of zero
    ''' yields a select that returns no rows.
    ''' </summary>
    Public Sub FillTopN(ByVal numberToFill As Integer)
        ' 255 is only the builder's starting capacity; the text can grow past it.
        Dim sql As New System.Text.StringBuilder(255)
        With sql
            ' AppendFormat returns the same builder, so the chained Append adds the line break to
            ' the same text.
            .AppendFormat("Select Top {0} *", numberToFill).Append(System.Environment.NewLine)
            .AppendFormat("From {0}", Me.TableName).Append(System.Environment.NewLine)
        End With
        ' The command carries only the text, with no parameters. The Using block disposes it once
        ' FillDataTable returns or throws.
        Using cmd As New System.Data.SqlClient.SqlCommand()
            cmd.CommandText = sql.ToString()
            FillDataTable(cmd)
        End Using
    End Sub

#Region " BusinessLayer Overrides "
    ''' <summary>
    ''' This and the five overrides after it return the shared collections built in the shared
    ''' constructor. Every instance sees the same objects, so a change made through one instance is
    ''' seen by all.
    ''' </summary>
    Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property
    Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property
    Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
        Get
            Return _FieldEnums
        End Get
    End Property
    Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldLengths
        End Get
    End Property
    Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property
    Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, String)
        Get
            Return _FieldPermissionKeys
        End Get
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_pk")> _
    Public Property prod_pk() As Integer
        Get
            ' Reads the column from CurrentRow and casts it to the property type. A DBNull in the
            ' column cannot be converted by CType and raises an InvalidCastException, and the same
            ' holds for every typed getter below.
            Return CType(Me.CurrentRow("prod_pk"), Integer)
        End Get
        Set(ByVal Value As Integer)
            ' Writes into the current row. The column type set in CreateTableSchema decides what
            ' the assigned value must convert to.
            Me.CurrentRow("prod_pk") = Value
        End Set
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_SKU")> _
    Public Property prod_SKU() As String
        Get
            ' Same cast pattern as prod_pk. The typed properties from here down differ only in
            ' column name and type.
            Return CType(Me.CurrentRow("prod_SKU"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("prod_SKU") = Value
        End Set
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_Name")> _
    Public Property prod_Name() As String
        Get
            Return CType(Me.CurrentRow("prod_Name"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("prod_Name") = Value
        End Set
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_Desc")> _
    Public Property prod_Desc() As String
        Get
            Return CType(Me.CurrentRow("prod_Desc"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("prod_Desc") = Value
        End Set
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_Price")> _
    Public Property prod_Price() As Decimal
        Get
            ' Decimal here pairs with the Decimal schema column and with Currency and Money in the
            ' shared lookups.
            Return CType(Me.CurrentRow("prod_Price"), Decimal)
        End Get
        Set(ByVal Value As Decimal)
            Me.CurrentRow("prod_Price") = Value
        End Set
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_Image")> _
    Public Property prod_Image() As Byte()
        Get
            Return CType(Me.CurrentRow("prod_Image"), Byte())
        End Get
        Set(ByVal Value As Byte())
            Me.CurrentRow("prod_Image") = Value
        End Set
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_IsActive")> _
    Public Property prod_IsActive() As Boolean
        Get
            Return CType(Me.CurrentRow("prod_IsActive"), Boolean)
        End Get
        Set(ByVal Value As Boolean)
            Me.CurrentRow("prod_IsActive") = Value
        End Set
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_Created")> _
    Public Property prod_Created() As DateTime
        Get
            Return CType(Me.CurrentRow("prod_Created"), DateTime)
        End Get
        Set(ByVal Value As DateTime)
            Me.CurrentRow("prod_Created") = Value
        End Set
    End Property
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute(), System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("prod_Version")> _
    Public Property prod_Version() As Integer
        Get
            Return CType(Me.CurrentRow("prod_Version"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("prod_Version") = Value
        End Set
    End Property
    ''' <summary>
    ''' Tells the base layer which enum lists this object's fields.
    ''' </summary>
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(ProductsBOFieldNames)
    End Function
    ''' <summary>
    ''' Builds typed args, so OnCheckFieldSecurity can cast them back to
    ''' CheckFieldSecurityEventArgs(Of ProductsBOFieldNames).
    ''' </summary>
    Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase
        Return New MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of ProductsBOFieldNames)(Field, CustomField, PermissionKey, Perm)
    End Function
#Region " Checking Field Security "

    ''' <summary>
    ''' Typed delegate, so handlers receive args carrying ProductsBOFieldNames rather than the base
    ''' args type.
    ''' </summary>
    Public Delegate Sub CheckFieldSecurityEventHandler(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of ProductsBOFieldNames))
    ''' <summary>
    ''' Shadows hides the base event of the same name, so code holding a ProductsBO reference
    ''' subscribes to this typed event.
    ''' </summary>
    Public Shadows Event CheckFieldSecurity As CheckFieldSecurityEventHandler
    ''' <summary>
    ''' DirectCast relies on e having come from CreateNewFieldSecurityEventArgs. Args of any other
    ''' type throw InvalidCastException here, and the event is not raised.
    ''' </summary>
    Protected Overrides Sub OnCheckFieldSecurity(ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase)
        RaiseEvent CheckFieldSecurity(Me, DirectCast(e, MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of ProductsBOFieldNames)))
    End Sub

#End Region
#End Region
#Region " Private Shared Variables "

    ''' <summary>
    ''' Single-column key. PrimaryKeyFields returns this same shared array to every caller.
    ''' </summary>
    Private Shared _PrimaryKeyFields As String() = New String() {"prod_pk"}
    ''' <summary>
    ''' These stay Nothing until the shared constructor fills them, which happens before any member
    ''' of the type is first used.
    ''' </summary>
    Private Shared _AllFieldsList As List(Of String)
    Private Shared _FieldDbTypes As Dictionary(Of String, System.Data.DbType)
    Private Shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
    Private Shared _FieldLengths As Dictionary(Of String, Integer)
    Private Shared _FieldNativeDbTypes As Dictionary(Of String, Integer)
    Private Shared _FieldPermissionKeys As Dictionary(Of String, String)
#End Region

#Region " Component Properties "
    ''' <summary>
    ''' Fixed database key, the same for every instance.
    ''' </summary>
    Public Overrides ReadOnly Property Database() As String
        Get
            Return "StrataFrameSample"
        End Get
    End Property
    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property
    ''' <summary>
    ''' Bracketed column list in the same names and order as CreateTableSchema and _AllFieldsList. A
    ''' new column has to be added in each of these places.
    ''' </summary>
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[prod_pk],[prod_SKU],[prod_Name],[prod_Desc],[prod_Price],[prod_Image],[prod_IsActive],[prod_Created],[prod_Version]"
        End Get
    End Property
    ''' <summary>
    ''' Unqualified table name. FillTopN inserts it as is after From, and the schema name comes
    ''' separately from TableSchema.
    ''' </summary>
    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "Products"
        End Get
    End Property
    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property
#End Region

#Region " Override TableSchema "

    ''' <summary>
    ''' Column definitions returned to the base class. Each .NET type here is what the matching
    ''' property getter casts to, for example Decimal for prod_Price and Byte() for prod_Image.
    ''' </summary>
    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
        Return New System.Data.DataColumn() {
        New System.Data.DataColumn("prod_pk", GetType(Integer)), _
        New System.Data.DataColumn("prod_SKU", GetType(String)), _
        New System.Data.DataColumn("prod_Name", GetType(String)), _
        New System.Data.DataColumn("prod_Desc", GetType(String)), _
        New System.Data.DataColumn("prod_Price", GetType(Decimal)), _
        New System.Data.DataColumn("prod_Image", GetType(Byte())), _
        New System.Data.DataColumn("prod_IsActive", GetType(Boolean)), _
        New System.Data.DataColumn("prod_Created", GetType(DateTime)), _
        New System.Data.DataColumn("prod_Version", GetType(Integer))}
    End Function
#End Region

#Region " Rules "

    ''' <summary>
    ''' The cast to System.Enum steers overload resolution to the base Enum overload. Without it,
    ''' Field would match this same overload again and recurse.
    ''' </summary>
    Protected Overloads Sub AddBrokenRule(ByVal Field As ProductsBOFieldNames, ByVal ErrorMessage As String)
        AddBrokenRule(DirectCast(Field, System.Enum), ErrorMessage)
    End Sub

    ''' <summary>
    ''' Overloads keeps the base members visible next to these. This one forwards a plain field name
    ''' unchanged.
    ''' </summary>
    Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub
    ''' <summary>
    ''' Same cast-and-forward pattern as the enum AddBrokenRule, but it takes a message key instead
    ''' of message text.
    ''' </summary>
    Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As ProductsBOFieldNames, ByVal ErrorMessageKey As String)
        AddBrokenRuleByKey(DirectCast(Field, System.Enum), ErrorMessageKey)
    End Sub

    ''' <summary>
    ''' Forwards a field name and message key straight to the base.
    ''' </summary>
    Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub

    ''' <summary>
    ''' Handles CheckRulesOnCurrentRow as wired in AddHandlers. The AddBrokenRule overloads above
    ''' report a failing field from here.
    ''' </summary>
    Private Sub ProductsBO_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)

    End Sub

#End Region
#Region " Set Defaulting Values for New Rows "

    ''' <summary>
    ''' Handles SetDefaultValues as wired in AddHandlers.
    ''' </summary>
    Private Sub ProductsBO_SetDefaultValues()

    End Sub

#End Region
#Region " Field Descriptors "

    ''' <summary>
    ''' Shared across all instances, so the flag flips once per process rather than once per object.
    ''' </summary>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
    ''' <summary>
    ''' Read-and-set getter: the first read anywhere returns False and sets the shared flag, and
    ''' every later read returns True.
    ''' </summary>
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            Dim RetVal As Boolean = _AreCustomDescriptorsEvaluated
            ' Trace: the flag starts False, RetVal copies False, the flag becomes True and False
            ' is returned. The next call copies True and returns True.
            _AreCustomDescriptorsEvaluated = True
            Return RetVal
        End Get
    End Property

    ''' <summary>
    ''' Filled once in the shared constructor with one descriptor per column, keyed by column name.
    ''' </summary>
    Private Shared _PropertyDescriptors As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
    ''' <summary>
    ''' Read by every nested descriptor's ComponentType. Nested classes may read this private shared
    ''' field of the outer type.
    ''' </summary>
    Private Shared _ComponentType As Type = GetType(ProductsBO)
    Protected Overrides ReadOnly Property PropertyDescriptors() As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

    ''' <summary>
    ''' Exposes prod_pk as a bindable property by calling the typed property on the ProductsBO
    ''' passed in, so the same cast and DBNull behaviour apply. The other eight descriptors follow
    ''' this shape with their own name and type.
    ''' </summary>
    Private Class Field_prod_pk_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_pk")
        End Sub

        ''' <summary>
        ''' component must be a ProductsBO; any other object fails the CType cast.
        ''' </summary>
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, ProductsBO)).prod_pk
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType converts the incoming Object to Integer before the typed setter writes it to
            ' the row.
            CType(component, ProductsBO).prod_pk = CType(Value, Integer)
        End Sub

        ''' <summary>
        ''' Returned by PropertyType. It has to match the typed property and the schema column, here
        ''' Integer.
        ''' </summary>
        Private _PropertyType As Type = GetType(Integer)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Same descriptor shape for prod_SKU, typed as String.
    ''' </summary>
    Private Class Field_prod_SKU_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_SKU")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, ProductsBO)).prod_SKU
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, ProductsBO).prod_SKU = CType(Value, String)
        End Sub

        Private _PropertyType As Type = GetType(String)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_prod_Name_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_Name")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, ProductsBO)).prod_Name
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, ProductsBO).prod_Name = CType(Value, String)
        End Sub

        Private _PropertyType As Type = GetType(String)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_prod_Desc_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_Desc")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, ProductsBO)).prod_Desc
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, ProductsBO).prod_Desc = CType(Value, String)
        End Sub

        Private _PropertyType As Type = GetType(String)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_prod_Price_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_Price")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, ProductsBO)).prod_Price
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' Value is converted to Decimal to match prod_Price and its Decimal column.
            CType(component, ProductsBO).prod_Price = CType(Value, Decimal)
        End Sub

        Private _PropertyType As Type = GetType(Decimal)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_prod_Image_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_Image")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, ProductsBO)).prod_Image
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType to Byte() does not convert other types; a value that is not a byte array
            ' throws.
            CType(component, ProductsBO).prod_Image = CType(Value, Byte())
        End Sub

        Private _PropertyType As Type = GetType(Byte())
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_prod_IsActive_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_IsActive")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, ProductsBO)).prod_IsActive
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, ProductsBO).prod_IsActive = CType(Value, Boolean)
        End Sub

        Private _PropertyType As Type = GetType(Boolean)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_prod_Created_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_Created")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, ProductsBO)).prod_Created
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, ProductsBO).prod_Created = CType(Value, DateTime)
        End Sub

        Private _PropertyType As Type = GetType(DateTime)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_prod_Version_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("prod_Version")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            ' Reads prod_Version through the typed property, so a DBNull in that column raises the
            ' same InvalidCastException as the getter.
            Return (CType(component, ProductsBO)).prod_Version
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, ProductsBO).prod_Version = CType(Value, Integer)
        End Sub

        Private _PropertyType As Type = GetType(Integer)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Shared constructor: it runs once before the type is first used, after shared field
    ''' initializers such as _PrimaryKeyFields and _ComponentType, and fills every lookup the
    ''' instance overrides return. Dictionary Add throws on a duplicate key, so registering a name
    ''' twice makes type initialization fail.
    ''' </summary>
    Shared Sub New()
        _PropertyDescriptors = New MicroFour.StrataFrame.Business.PropertyDescriptorDictionary(14)
        _PropertyDescriptors.Add("prod_pk", New Field_prod_pk_Descriptor())
        _PropertyDescriptors.Add("prod_SKU", New Field_prod_SKU_Descriptor())
        _PropertyDescriptors.Add("prod_Name", New Field_prod_Name_Descriptor())
        _PropertyDescriptors.Add("prod_Desc", New Field_prod_Desc_Descriptor())
        _PropertyDescriptors.Add("prod_Price", New Field_prod_Price_Descriptor())
        _PropertyDescriptors.Add("prod_Image", New Field_prod_Image_Descriptor())
        _PropertyDescriptors.Add("prod_IsActive", New Field_prod_IsActive_Descriptor())
        _PropertyDescriptors.Add("prod_Created", New Field_prod_Created_Descriptor())
        _PropertyDescriptors.Add("prod_Version", New Field_prod_Version_Descriptor())

        '-- Initialize the various dictionaries that are used for field info lookup, lengths, permission keys, etc.
        _AllFieldsList = New List(Of String)(9)
        ' Same names and order as AllFieldNames and the first nine enum members.
        _AllFieldsList.Add("prod_pk")
        _AllFieldsList.Add("prod_SKU")
        _AllFieldsList.Add("prod_Name")
        _AllFieldsList.Add("prod_Desc")
        _AllFieldsList.Add("prod_Price")
        _AllFieldsList.Add("prod_Image")
        _AllFieldsList.Add("prod_IsActive")
        _AllFieldsList.Add("prod_Created")
        _AllFieldsList.Add("prod_Version")
        ' DbType per column. prod_SKU is AnsiString while prod_Name and prod_Desc are String,
        ' which lines up with VarChar and NVarChar in the native-type lookup below.
        _FieldDbTypes = New Dictionary(Of String, System.Data.DbType)(9)
        _FieldDbTypes.Add("prod_pk", System.Data.DbType.Int32)
        _FieldDbTypes.Add("prod_SKU", System.Data.DbType.AnsiString)
        _FieldDbTypes.Add("prod_Name", System.Data.DbType.String)
        _FieldDbTypes.Add("prod_Desc", System.Data.DbType.String)
        _FieldDbTypes.Add("prod_Price", System.Data.DbType.Currency)
        _FieldDbTypes.Add("prod_Image", System.Data.DbType.Binary)
        _FieldDbTypes.Add("prod_IsActive", System.Data.DbType.Boolean)
        _FieldDbTypes.Add("prod_Created", System.Data.DbType.DateTime)
        _FieldDbTypes.Add("prod_Version", System.Data.DbType.Int32)
        ' Ten entries: the nine columns plus CUSTOM_FIELD, which has no column, property or
        ' descriptor.
        _FieldEnums = New MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary(10)
        _FieldEnums.Add("prod_pk", ProductsBOFieldNames.prod_pk)
        _FieldEnums.Add("prod_SKU", ProductsBOFieldNames.prod_SKU)
        _FieldEnums.Add("prod_Name", ProductsBOFieldNames.prod_Name)
        _FieldEnums.Add("prod_Desc", ProductsBOFieldNames.prod_Desc)
        _FieldEnums.Add("prod_Price", ProductsBOFieldNames.prod_Price)
        _FieldEnums.Add("prod_Image", ProductsBOFieldNames.prod_Image)
        _FieldEnums.Add("prod_IsActive", ProductsBOFieldNames.prod_IsActive)
        _FieldEnums.Add("prod_Created", ProductsBOFieldNames.prod_Created)
        _FieldEnums.Add("prod_Version", ProductsBOFieldNames.prod_Version)
        _FieldEnums.Add("CUSTOM_FIELD", ProductsBOFieldNames.CUSTOM_FIELD)
        ' Length per column: 20, 100 and 1000 for the three text columns, 0 for the fixed-size
        ' columns, and -1 for prod_Image.
        _FieldLengths = New Dictionary(Of String, Integer)(9)
        _FieldLengths.Add("prod_pk", 0)
        _FieldLengths.Add("prod_SKU", 20)
        _FieldLengths.Add("prod_Name", 100)
        _FieldLengths.Add("prod_Desc", 1000)
        _FieldLengths.Add("prod_Price", 0)
        _FieldLengths.Add("prod_Image", -1)
        _FieldLengths.Add("prod_IsActive", 0)
        _FieldLengths.Add("prod_Created", 0)
        _FieldLengths.Add("prod_Version", 0)
        ' SqlDbType values widen implicitly to Integer to fit this dictionary's value type.
        _FieldNativeDbTypes = New Dictionary(Of String, Integer)(9)
        _FieldNativeDbTypes.Add("prod_pk", System.Data.SqlDbType.Int)
        _FieldNativeDbTypes.Add("prod_SKU", System.Data.SqlDbType.VarChar)
        _FieldNativeDbTypes.Add("prod_Name", System.Data.SqlDbType.NVarChar)
        _FieldNativeDbTypes.Add("prod_Desc", System.Data.SqlDbType.NVarChar)
        _FieldNativeDbTypes.Add("prod_Price", System.Data.SqlDbType.Money)
        _FieldNativeDbTypes.Add("prod_Image", System.Data.SqlDbType.VarBinary)
        _FieldNativeDbTypes.Add("prod_IsActive", System.Data.SqlDbType.Bit)
        _FieldNativeDbTypes.Add("prod_Created", System.Data.SqlDbType.DateTime)
        _FieldNativeDbTypes.Add("prod_Version", System.Data.SqlDbType.Int)

        ' Created with no entries, so FieldPermissionKeys returns an empty dictionary.
        _FieldPermissionKeys = New Dictionary(Of String, String)(9)

    End Sub
#End Region

End Class
