' Stand-in for MicroFour.StrataFrame.Business and .Security, part of a framework that can't be had
' here: only the members that the program calls. Members that a business object only overrides are
' declared and nothing more.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports MicroFour.StrataFrame.Data

Namespace MicroFour.StrataFrame.Business

    Public Enum BusinessCloneDataType
        AllData
    End Enum

    ''' <summary>
    ''' A business object's rows, and the row it stands on.
    ''' </summary>
    Public MustInherit Class BusinessLayerBase
        Inherits Component

        Friend CurrentDataTable As DataTable
        Friend CurrentRowIndex As Integer
    End Class

    Public MustInherit Class BusinessLayer
        Inherits BusinessLayerBase

        Public Event CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
        Public Event SetDefaultValues()
        Public Event CheckFieldSecurity As EventHandler(Of CheckFieldSecurityEventArgsBase)

        Public Sub New()
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        End Sub

        Public Overridable Property RequiredFields As RequiredFieldsCollection
        Public Overridable Property ParentRelationship As IBusinessParentRelationship
        Public MustOverride ReadOnly Property AllFieldsList As List(Of String)
        Public MustOverride ReadOnly Property FieldDbTypes As Dictionary(Of String, DbType)
        Public MustOverride ReadOnly Property FieldEnums As BusinessLayerFieldEnumDictionary
        Public MustOverride ReadOnly Property FieldLengths As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldNativeDbTypes As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldPermissionKeys As Dictionary(Of String, String)
        Public MustOverride Function GetFieldEnumType() As Type
        Protected MustOverride Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As CheckFieldSecurityEventArgsBase
        Protected MustOverride Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
        Public MustOverride ReadOnly Property Database As String
        Public MustOverride ReadOnly Property PrimaryKeyFields As String()
        Protected MustOverride ReadOnly Property AllFieldNames As String
        Public MustOverride ReadOnly Property TableName As String
        Public MustOverride ReadOnly Property TableSchema As String
        Protected MustOverride Function CreateTableSchema() As DataColumn()
        Protected MustOverride ReadOnly Property AreCustomDescriptorsEvaluated As Boolean
        Protected MustOverride ReadOnly Property PropertyDescriptors As PropertyDescriptorDictionary

        ''' <summary>The row that the object stands on.</summary>
        Public ReadOnly Property CurrentRow As DataRow
            Get
                Return CurrentDataTable.Rows(CurrentRowIndex)
            End Get
        End Property

        ''' <summary>
        ''' Runs the command on the data source with key "" and makes the rows it returns this
        ''' object's data, standing on the first row.
        ''' </summary>
        Protected Sub FillDataTable(ByVal command As DbCommand)
            Dim table As New DataTable(TableName)
            table.Columns.AddRange(CreateTableSchema())
            ConnectionManager.FillTable("", command, table)
            CurrentDataTable = table
            CurrentRowIndex = 0
        End Sub

        ''' <summary>
        ''' Stands on the row whose primary key equals the value and returns True; returns False
        ''' and stays where it was when there is none.
        ''' </summary>
        Public Function SeekToPrimaryKey(ByVal value As Object) As Boolean
            For index As Integer = 0 To CurrentDataTable.Rows.Count - 1
                If Object.Equals(CurrentDataTable.Rows(index)(PrimaryKeyFields(0)), value) Then
                    CurrentRowIndex = index
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>With AllData, this object's data becomes a copy of every row of the other's.</summary>
        Public Sub CopyDataFrom(ByVal source As BusinessLayerBase, ByVal dataType As BusinessCloneDataType)
            CurrentDataTable = source.CurrentDataTable.Copy()
            CurrentRowIndex = 0
        End Sub

        ' No job checks rules, so the broken rules are not kept.
        Protected Sub AddBrokenRule(ByVal Field As System.Enum, ByVal ErrorMessage As String)
        End Sub

        Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal Field As System.Enum, ByVal ErrorMessageKey As String)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        End Sub
    End Class

    Public Class RequiredFieldsCollection
        Inherits List(Of String)
    End Class

    Public Interface IBusinessParentRelationship
    End Interface

    Public Class BusinessLayerFieldEnumDictionary
        Inherits Dictionary(Of String, System.Enum)

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    Public Class PropertyDescriptorDictionary
        Inherits Dictionary(Of String, FieldPropertyDescriptor)

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    ''' <summary>
    ''' Gets and sets one field of a business object for data binding.
    ''' </summary>
    Public MustInherit Class FieldPropertyDescriptor
        Inherits PropertyDescriptor

        Public Sub New(ByVal name As String)
            MyBase.New(name, Nothing)
        End Sub

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    Public Class CheckRulesEventArgs
        Inherits EventArgs
    End Class

    Public MustInherit Class CheckFieldSecurityEventArgsBase
        Inherits EventArgs
    End Class

    Public Class CheckFieldSecurityEventArgs(Of T)
        Inherits CheckFieldSecurityEventArgsBase

        Public Sub New(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo)
        End Sub
    End Class

End Namespace

Namespace MicroFour.StrataFrame.Security

    Public Class PermissionInfo
    End Class

End Namespace
