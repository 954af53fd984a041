''' <summary>
''' Holds the period a report is limited to; an unset date stays Date.MinValue, as Date cannot be
''' Nothing.
''' </summary>
Friend Class DateRangeFilter


    ''' <summary>
    ''' Gets or sets the start date
    ''' </summary>
    Public Property StartDate() As Date


    ''' <summary>
    ''' Gets or sets the end date
    ''' </summary>
    Public Property EndDate() As Date

End Class

''' <summary>
''' Defines a document number filter
''' </summary>
Friend Class DocNumberFilter

    ''' <summary>
    ''' Gets or sets the Start number
    ''' </summary>
     Public Property StartNumber() As String

    ''' <summary>
    ''' Gets or sets the end
    ''' </summary>
    Public Property EndNumber() As String
End Class
