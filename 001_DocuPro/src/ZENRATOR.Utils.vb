' ZENRATOR.Utils: the extension methods the start page calls (week and month bounds of a date,
' String.FormatWith, the tests of a nullable Boolean).
Imports System.Runtime.CompilerServices

Namespace Global.ZENRATOR.Utils

    Public Module ExtensionMethods

        ''' <summary>
        ''' The Sunday that starts the date's week (time of day dropped).
        ''' </summary>
        <Extension()>
        Public Function getBeginningOfWeek(ByVal value As Date) As Date
            Return value.Date.AddDays(-CInt(value.DayOfWeek))
        End Function

        ''' <summary>
        ''' The Saturday that ends the date's week (time of day dropped).
        ''' </summary>
        <Extension()>
        Public Function getEndOfWeek(ByVal value As Date) As Date
            Return value.getBeginningOfWeek().AddDays(6)
        End Function

        ''' <summary>
        ''' The first day of the date's month.
        ''' </summary>
        <Extension()>
        Public Function getBeginningOfMonth(ByVal value As Date) As Date
            Return New Date(value.Year, value.Month, 1)
        End Function

        ''' <summary>
        ''' The last day of the date's month.
        ''' </summary>
        <Extension()>
        Public Function getEndOfMonth(ByVal value As Date) As Date
            Return value.getBeginningOfMonth().AddMonths(1).AddDays(-1)
        End Function

        ''' <summary>
        ''' String.Format with this string as the format.
        ''' </summary>
        <Extension()>
        Public Function FormatWith(ByVal format As String, ByVal ParamArray args() As Object) As String
            Return String.Format(format, args)
        End Function

        <Extension()>
        Public Function HasTrueValue(ByVal value As Boolean?) As Boolean
            Return value.HasValue AndAlso value.Value
        End Function

        <Extension()>
        Public Function HasFalseOrNullValue(ByVal value As Boolean?) As Boolean
            Return Not value.HasTrueValue()
        End Function

    End Module

End Namespace
