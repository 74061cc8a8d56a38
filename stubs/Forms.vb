' Stand-in for MicroFour.StrataFrame.UI.Windows.Forms, part of a framework that can't be had here:
' the WinForms controls with only the members that the program sets or calls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class StandardForm
        Inherits System.Windows.Forms.Form
    End Class

    Public Class BusinessFieldDisplayInEditorAttribute
        Inherits Attribute
    End Class

    ''' <summary>
    ''' A combo box that Requery fills from a business object, as PopulationDataSourceSettings says.
    ''' </summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox

        Public Event ListPopulating(ByVal e As ListPopulatingEventArgs)

        Public Property BusinessObjectEvaluated As Boolean
        Public Property ParentContainer As ContainerControl
        Public Property PopulateOnFormLoad As PopulateOnLoadOptions
        Public Property PopulationDataSourceSettings As ListPopulationSettings
        Public Property PopulationType As ListPopulationType
        Public ReadOnly Property TopMostItem As New TopMostItem

        ''' <summary>
        ''' Raises ListPopulating for the values of MethodToExecute's parameters, calls it on a new
        ''' object of BusinessObjectType, and lists the top-most item, then one item per row.
        ''' </summary>
        Public Sub Requery()
            Dim settings As ListPopulationSettings = PopulationDataSourceSettings
            Dim method() As String = settings.MethodToExecute.Split(";"c)
            Dim parameterTypes() As Type = method(1).Split(","c).Select(AddressOf FindType).ToArray()
            Dim e As New ListPopulatingEventArgs(parameterTypes.Length)
            RaiseEvent ListPopulating(e)

            Dim source As BusinessLayerBase = CType(Activator.CreateInstance(FindType(settings.BusinessObjectType)), BusinessLayerBase)
            source.GetType().GetMethod(method(0), parameterTypes).Invoke(source, e.Parameters.Select(Function(p) p.Value).ToArray())

            Dim list As New DataTable()
            list.Columns.Add("display", GetType(String))
            list.Columns.Add("Value", GetType(Object))
            list.Rows.Add(TopMostItem.TopMostDescription, TopMostItem.TopMostValue)
            For Each row As DataRow In source.CurrentDataTable.Rows
                Dim values() As Object = settings.DisplayFieldNames.Select(Function(name) row(name)).ToArray()
                list.Rows.Add(String.Format(settings.FormatString, values), row(settings.ValueMember))
            Next
            ' Under Mono the first SelectedIndexChanged fires as DataSource is set, so the members
            ' come first.
            DisplayMember = "display"
            ValueMember = "Value"
            DataSource = list
        End Sub

        Private Shared Function FindType(ByVal name As String) As Type
            Return AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetType(name)).First(Function(t) t IsNot Nothing)
        End Function
    End Class

    Public Class Button
        Inherits System.Windows.Forms.Button

        Public Property ParentContainer As ContainerControl
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label

        Public Property IgnoreManageReadOnlyState As Boolean
        Public Property ParentContainer As ContainerControl
    End Class

    Public Class Textbox
        Inherits System.Windows.Forms.TextBox

        Public Property BindingEditable As Boolean
        Public Property BusinessObjectEvaluated As Boolean
    End Class

    ''' <summary>
    ''' A form's header: a gradient from PrimaryGradient to SecondaryGradient, the Title with its
    ''' shadow, and the DetailText under it.
    ''' </summary>
    Public Class GradientFormHeader
        Inherits Control

        Public Property PrimaryGradient As Color
        Public Property SecondaryGradient As Color
        Public Property Title As String
        Public Property TitleShadowColor As Color
        Public Property DetailText As String
        Public Property PropertyToLocalize As String
        Public Property ParentContainer As ContainerControl

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using gradient As New LinearGradientBrush(ClientRectangle, PrimaryGradient, SecondaryGradient, LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(gradient, ClientRectangle)
            End Using
            Using titleFont As New Font(Font.FontFamily, 12, FontStyle.Bold), shadow As New SolidBrush(TitleShadowColor), text As New SolidBrush(ForeColor)
                e.Graphics.DrawString(Title, titleFont, shadow, 11, 9)
                e.Graphics.DrawString(Title, titleFont, text, 10, 8)
                e.Graphics.DrawString(DetailText, Font, text, 12, 32)
            End Using
        End Sub
    End Class

End Namespace
