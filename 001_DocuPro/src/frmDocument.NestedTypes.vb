' Holds nested types for the document form, sets up the birth and death library's shared
' connection and user once, and opens a government lot lookup. The lookup handler reads township,
' range and section from three text boxes, picking which box holds which value from a label's
' text. It then hands these to the lookup form before showing it modally.
Imports System.Windows
Imports DocuPro.Import
Imports CSA.Titles
Imports ActiveReports.Document
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Tyler.BirthAndDeath
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.ServiceModel
Imports DocuPro.Legal
Imports DevExpress.XtraEditors.Repository
Imports Atalasoft.Imaging
Imports Tyler.AbstractMg.Proxy
Imports System.Transactions
Imports DocuProUtilities.LogUtilities
Imports DocuPro.Data
Imports DocuProUtilities

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region " Structs and Enums "
    ''' <summary>
    ''' Groups the fields of one legal description; the city and subdivision IDs are nullable so
    ''' either can be left unset.
    ''' </summary>
    Structure HeldLegal
        Dim CityID As Integer?
        Dim SubdivsionID As Integer?
        Dim LotStart As String
        Dim LotEnd As String
        Dim Block As String
        Dim Township As String
        Dim Range As String
        Dim Section As String
        Dim AbstractNumber As String
        Dim Survey As String
        Dim Legal As String
        Dim Custom1 As String
        Dim Custom2 As String
        Dim Custom3 As String
        Dim Notes As String
    End Structure
    Public Enum PartyType As Long
        GrantorType
        GranteeType
    End Enum
    Public Enum MoveDirection As Long
        MoveUp
        MoveDown
    End Enum
    Private Sub InitializeBirthDeath()
        ' The connection and user are set only while the library reports no connection, so later
        ' calls change nothing and the first caller's user stays in place.
        If Tyler.BirthAndDeath.DataManager.ConnectionInitialized = False Then
            Tyler.BirthAndDeath.DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
            Tyler.BirthAndDeath.Domain.EventManager.CurrentUser = New Tyler.BirthAndDeath.Domain.DocuProUser(CurrentUser.UserName, CInt(CurrentUser.UserID), CurrentUser.FullName, CurrentUser.CurrentDept, CInt(CurrentUser.CurrentDeptID), CurrentUser.CashDrawerID)
        End If
    End Sub

    Private Sub SearchGovernmentLotsButton_Click(sender As Object, e As System.EventArgs) Handles SearchGovernmentLotsButton.Click
        Dim gl = New frmGovernmentLotLookup()
        Dim twp, rge, sec As String
        ' When the first label reads "Section:", the boxes are ordered section, township, range,
        ' so township comes from txtRge, section from txtTwp and range from txtSec.
        twp = CInt(StripChars(If(lblTRS1.Text = "Section:", txtRge.Text, txtTwp.Text).PadLeft(3, "0")))
        sec = CInt(StripChars(If(lblTRS1.Text = "Section:", txtTwp.Text, txtSec.Text)).PadLeft(2, "0"))
        rge = CInt(StripChars(If(lblTRS1.Text = "Section:", txtSec.Text, txtRge.Text)).PadLeft(3, "0"))
        If twp.Contains(".") Then
            twp = twp.Substring(0, twp.LastIndexOf("."))
        End If
        If rge.Contains(".") Then
            rge = rge.Substring(0, rge.LastIndexOf("."))
        End If

        ' The criteria must be set before ShowDialog, which blocks with this form as owner until
        ' the lookup closes.
        gl.SearchTrs = New frmGovernmentLotLookup.TrsCriteria() With {.section = sec, .township = twp, .range = rge}
        gl.ShowDialog(Me)
    End Sub

#End Region
End Class
