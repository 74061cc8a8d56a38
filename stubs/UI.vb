' Stand-in for MicroFour.StrataFrame.UI, part of a framework that can't be had here: only the
' members that the program calls.

Namespace MicroFour.StrataFrame.UI

    Public Enum ListPopulationType
        BusinessObject
    End Enum

    Public Enum PopulateOnLoadOptions
        [Default]
    End Enum

    ''' <summary>
    ''' How a list is filled from a business object: the method to call on it, and which of its
    ''' fields make each entry's text and value.
    ''' </summary>
    Public Class ListPopulationSettings
        ''' <summary>The full name of the business object's type.</summary>
        Public Property BusinessObjectType As String
        Public ReadOnly Property DisplayFieldNames As New List(Of String)
        ''' <summary>Filled with the values of DisplayFieldNames, in that order.</summary>
        Public Property FormatString As String
        Public Property DropDownFormatString As String
        ''' <summary>"Name;ParamType,ParamType": the method that fills the business object.</summary>
        Public Property MethodToExecute As String
        Public Property ValueMember As String
    End Class

    Public Class ListPopulationParameter
        Public Property Value As Object
    End Class

    Public Class ListPopulatingEventArgs
        Inherits EventArgs

        ''' <summary>One slot per parameter of MethodToExecute.</summary>
        Public ReadOnly Property Parameters As ListPopulationParameter()

        Public Sub New(ByVal count As Integer)
            Parameters = Enumerable.Range(0, count).Select(Function(i) New ListPopulationParameter()).ToArray()
        End Sub
    End Class

    ''' <summary>The entry listed before those of the business object.</summary>
    Public Class TopMostItem
        Public Property TopMostDescription As String
        Public Property TopMostValue As String
    End Class

End Namespace
