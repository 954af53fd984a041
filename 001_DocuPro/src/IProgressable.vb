' IProgressable and IProgressableReadOnly: DocuPro's interfaces for work that runs in the
' background and reports its progress (ReceiptBuilder, DocSearchEngine), written from their callers.
Imports System.ComponentModel

''' <summary>
''' A job that reports its start, progress, failed steps and end (ReceiptBuilder). Span is the
''' number of steps and Title the job's name.
''' </summary>
Public Interface IProgressable
    Event ProcessStarting(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    Event ProcessProgressed(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
    Event ProcessComplete(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    Event ProcessFailed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    Event StepFailed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    ReadOnly Property Span() As Integer
    ReadOnly Property Title() As String
End Interface

''' <summary>
''' A job that only reads: Start runs it in the background and ProcessComplete follows when it
''' has finished (DocSearchEngine reading the validated dates).
''' </summary>
Public Interface IProgressableReadOnly
    Event ProcessComplete(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    Sub Start()
End Interface
