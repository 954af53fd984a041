' The title window's Add button on the lien tab and the refresh of its lookup lists after they are
' edited (modMain.UpdateTitlesLookups), which no other piece of TitleForm holds.
Imports CSA.Titles.Domain

Partial Public Class TitleForm
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Adds a blank lien through the liens binding; its lines start from the LienLine1-4Format
    ''' options, as recreating a lien document fills them. The lien stays Detached until the title
    ''' is saved.
    ''' </summary>
    Private Sub AddLienButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddLienButton.Click
        If _title Is Nothing Then Return
        Dim lien = CType(LiensBinding.AddNew(), TitleLien)
        Dim line1 As String = GetOption(CSA.Titles.Options.Keys.LienLine1Format)
        Dim line2 As String = GetOption(CSA.Titles.Options.Keys.LienLine2Format)
        Dim line3 As String = GetOption(CSA.Titles.Options.Keys.LienLine3Format)
        Dim line4 As String = GetOption(CSA.Titles.Options.Keys.LienLine4Format)
        lien.Line1 = If(line1 = "", lien.Line1, line1)
        lien.Line2 = If(line2 = "", lien.Line2, line2)
        lien.Line3 = If(line3 = "", lien.Line3, line3)
        lien.Line4 = If(line4 = "", lien.Line4, line4)
        LiensBinding.EndEdit()
        ' The new lien becomes the current one, and its first field takes the focus.
        LiensBinding.Position = LiensBinding.IndexOf(lien)
        If LienRepeater.CurrentItem IsNot Nothing Then
            LienRepeater.CurrentItem.SelectNextControl(LienRepeater.CurrentItem, True, True, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Reloads one lookup list after it was edited. The title keeps its values: what is typed goes
    ''' to the title first, and the combos show the title's values again afterwards.
    ''' </summary>
    Public Sub RefreshLookup(ByVal lookupType As LookupType)
        If _title Is Nothing OrElse Not _listsLoaded Then Return
        SetTitleFields()
        Dim odometerFlag = _title.OdometerFlag
        Dim brandCode = _title.BrandCode
        Select Case lookupType
            Case LookupType.Color
                Dim colors = _repo.Colors.GetAllActive
                PrimaryColorCombo.DataSource = (From c In colors Order By c.CodeName).ToList()
                SecondaryColorCombo.DataSource = (From c In colors Order By c.CodeName).ToList()
            Case LookupType.Make
                Dim makes = _repo.Makes.GetAllActive
                MakeCombo.DataSource = LookupList(makes, _title.Make1)
                SecondaryMakeCombo.DataSource = LookupList(makes, _title.Make1, _title.Make2)
            Case LookupType.Model
                ModelCombo.DataSource = (From c In _repo.Models.GetAllActive Order By c.CodeName).ToList()
            Case LookupType.BodyType
                BodyTypeCombo.DataSource = LookupList(_repo.BodyTypes.GetAllActive, _title.Body)
            Case LookupType.OdometerStatus
                OdometerFlagCombo.DataSource = LookupList(_repo.OdometerFlags.GetAllActive, _title.OdometerFlag)
            Case LookupType.Brand
                Dim brands As New List(Of TitleBrand) From {New TitleBrand}
                brands.AddRange(_repo.Brands.GetAllActive)
                BrandCodeCombo.DataSource = (From c In brands Order By c.AlphaNameCombo).ToList()
        End Select
        ' A new list moves the bound combos' selection: the title's values are put back.
        _title.OdometerFlag = odometerFlag
        _title.BrandCode = brandCode
        TitleBinding.ResetCurrentItem()
        LoadTitleFields()
    End Sub

    ''' <summary>The list as LoadLookups builds it: sorted, a blank entry first, the title's codes kept.</summary>
    Private Shared Function LookupList(Of T As {TitleLookupItem, New})(ByVal items As IEnumerable(Of T), ByVal ParamArray keep() As String) As List(Of T)
        Dim list = (From c In items Order By c.CodeName).ToList()
        list.Insert(0, New T)
        For Each code In keep
            If Not list.Where(Function(m) m.Code = code).Any Then
                Dim extra As New T
                extra.Code = code
                extra.Name = code
                list.Add(extra)
            End If
        Next
        Return list
    End Function

End Class
