' The validation queue's re-key check: what the document held when it was first indexed (parties,
' instrument, consideration) and which fields the validating clerk must key again. The fields to
' re-key are the option "val_rekey_fields" (comma list of keys: docnum, inst, docdate, recdate,
' rectime, pages, grantors, grantees, consider, grantoradd, granteeadd); with none set, the
' instrument, the parties and the consideration are re-keyed.
Imports System.Data.OleDb

Public Class DocValidator

    Public Structure ValidationInfo
        Public FieldName As String
        Public Valid As Boolean
        Public Overridden As Boolean
    End Structure

    Public Structure PartyInfo
        Public PartyID As Integer
        Public Name As String
        Public Address1 As String
        Public Address2 As String
        Public City As String
        Public State As String
        Public Zip As String
    End Structure

    Private Shared ReadOnly FieldNames As New Dictionary(Of String, String) From {
        {"docnum", "Document number"}, {"inst", "Instrument"}, {"docdate", "Document date"},
        {"recdate", "Record date"}, {"rectime", "Record time"}, {"pages", "Pages"},
        {"grantors", "Grantors"}, {"grantees", "Grantees"}, {"consider", "Consideration"},
        {"grantoradd", "Grantor address"}, {"granteeadd", "Grantee address"}}

    Public Property RekeyFields As New Dictionary(Of String, ValidationInfo)
    Public Property Grantors As New List(Of PartyInfo)
    Public Property Grantees As New List(Of PartyInfo)
    Public Property Consideration As Decimal?
    Public Property Instrument As String = ""

    ''' <summary>Reads the document's first-keyed values and sets up the fields to re-key.</summary>
    Public Sub Open(ByVal docId As Integer)
        RekeyFields.Clear()
        ' GetOption can return Nothing; appending "" turns that into an empty string so that Trim
        ' cannot fail, and a blank option falls back to the default list.
        Dim keys As String = GetOption("val_rekey_fields") & ""
        If keys.Trim = "" Then keys = "inst,grantors,grantees,consider"
        ' Keys are lowercased and trimmed, and unknown or repeated keys are skipped, so "
        ' Inst,INST,foo" yields only inst. An option made only of unknown keys leaves RekeyFields
        ' empty, because the default list applies only when the option is blank.
        For Each k As String In keys.ToLower.Split(","c)
            k = k.Trim
            If FieldNames.ContainsKey(k) AndAlso Not RekeyFields.ContainsKey(k) Then
                ' Valid and Overridden start False. Open never sets them.
                RekeyFields.Add(k, New ValidationInfo With {.FieldName = FieldNames(k)})
            End If
        Next

        ' One connection serves all four reads, and ReadParties borrows it while it is open.
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Using cmd As New OleDbCommand("SELECT Consideration FROM Documents WHERE DocID = ?", con)
                cmd.Parameters.AddWithValue("@DocID", docId)
                Dim v As Object = cmd.ExecuteScalar
                ' ExecuteScalar gives Nothing when the document row is missing and DBNull when the
                ' column is null. Both become an empty Decimal? rather than 0.
                Consideration = If(v Is Nothing OrElse IsDBNull(v), CType(Nothing, Decimal?), CDec(v))
            End Using
            Using cmd As New OleDbCommand("SELECT Instruments.Name FROM DocInstruments INNER JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID WHERE DocInstruments.DocID = ? AND DocInstruments.IsPrimary = 1", con)
                cmd.Parameters.AddWithValue("@DocID", docId)
                ' Only the instrument marked IsPrimary = 1 is read. If there is no such row,
                ' appending "" leaves Instrument as "".
                Instrument = cmd.ExecuteScalar & ""
            End Using
            ' Party types 1 and 2 match PartyType.Grantor and PartyType.Grantee.
            Grantors = ReadParties(con, docId, 1)
            Grantees = ReadParties(con, docId, 2)
        End Using
    End Sub

    ''' <summary>
    ''' Builds a new list each call, so Open replaces the earlier lists rather than adding to them.
    ''' </summary>
    Private Shared Function ReadParties(ByVal con As OleDbConnection, ByVal docId As Integer, ByVal partyType As Integer) As List(Of PartyInfo)
        Dim list As New List(Of PartyInfo)
        ' OleDb parameters are positional, so they must be added in the order of the ? marks:
        ' DocID, then PartyType. The LEFT JOIN keeps parties that have no address, and their null
        ' address fields become "".
        Using cmd As New OleDbCommand("SELECT Parties.PartyID, PartyName, Address1, Address2, City, State, Zip FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID WHERE DocID = ? AND PartyType = ? ORDER BY SortOrder", con)
            cmd.Parameters.AddWithValue("@DocID", docId)
            cmd.Parameters.AddWithValue("@PartyType", partyType)
            Using dr As OleDbDataReader = cmd.ExecuteReader
                While dr.Read
                    list.Add(New PartyInfo With {.PartyID = CInt(dr("PartyID")), .Name = dr("PartyName") & "", .Address1 = dr("Address1") & "",
                                                 .Address2 = dr("Address2") & "", .City = dr("City") & "", .State = dr("State") & "", .Zip = dr("Zip") & ""})
                End While
            End Using
        End Using
        Return list
    End Function
End Class
