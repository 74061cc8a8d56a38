' Stand-in for MicroFour.StrataFrame.Configuration and .Messaging, part of a framework that can't
' be had here: only the members that the program calls.
Imports System.Globalization

Namespace MicroFour.StrataFrame.Messaging

    Public Enum MessageKeyDataType
        UseProjectResourceFile
    End Enum

End Namespace

Namespace MicroFour.StrataFrame.Configuration

    ''' <summary>
    ''' Where the program's messages are looked up, and in which language.
    ''' </summary>
    Public NotInheritable Class Localization
        Public Shared Property MessageKeyType As MicroFour.StrataFrame.Messaging.MessageKeyDataType
        Public Shared Property MessageLocaleID As Integer

        ''' <summary>The locale id of the language in use.</summary>
        Public Shared Function GetActiveLanguage(ByVal applicationKey As String) As Integer
            Return CultureInfo.CurrentUICulture.LCID
        End Function
    End Class

End Namespace
