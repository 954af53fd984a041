''' <summary>
''' Base of the builders that put together a SQL statement (and the data it selects) from a
''' selection query and operators: ReceiptBuilder fills the receipts report's DataSet.
''' </summary>
Public MustInherit Class ABuilder

    ''' <summary>An operator that contributes a part of the statement.</summary>
    Public Delegate Function CreateDelegateOperator() As String

    Private ReadOnly _operators As New List(Of String)

    ''' <summary>The SELECT that picks the records the builder works on.</summary>
    Public Overridable Property ReceiptSubQuery As String

    Public Overridable Sub AddOperator(ByVal operatorMethod As CreateDelegateOperator)
        If operatorMethod IsNot Nothing Then _operators.Add(operatorMethod())
    End Sub

    Public Overridable Sub AddOperator(ByVal operatorMethod As String)
        _operators.Add(operatorMethod)
    End Sub

    ''' <summary>The operators added so far.</summary>
    Protected ReadOnly Property Operators As IList(Of String)
        Get
            Return _operators
        End Get
    End Property

    ''' <summary>Builds the statement (and whatever the builder fills from it).</summary>
    Public MustOverride Function BuildStatement() As String

End Class
