' A piece of frmDocument: opening a saved birth or death record (the Tyler.BirthAndDeath module) in
' the document window, called from the start page's birth and death grid and from OpenDoc when the
' document's instrument is the birth or the death instrument. Mirrors CreateBirthDeathDoc and OpenDoc.
Imports Tyler.BirthAndDeath

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region "Birth and death"

    ''' <summary>
    ''' Shows a saved birth or death record: its document's header (OpenDoc), only the Birth or
    ''' Death tab with the record's values, and its images, locked until the user unlocks it. The
    ''' record is kept in _birthDeath, so SaveBirthDeath updates its row. From the start page the
    ''' form is still empty and the document is opened first; OpenDoc then comes back here with the
    ''' record read from the table. Nothing is shown for Nothing (a document without a record).
    ''' </summary>
    Public Sub OpenBirthDeathDoc(ByVal birthDeathRecord As Domain.BirthAndDeath)
        If birthDeathRecord Is Nothing Then Exit Sub

        InitializeBirthDeath()

        Dim imagesLoaded As Boolean = False
        If lDocID <> birthDeathRecord.Document.DocID Then
            OpenDoc(birthDeathRecord.Document.DocID)
            ' OpenDoc has shown the record when the document's instrument is still the birth or
            ' death instrument of the options.
            If _birthDeath IsNot Nothing Then Exit Sub
            ' Otherwise it loaded the document as an ordinary one, images included, and the
            ' record given is shown on its tab below.
            imagesLoaded = True
        End If

        HideAllTabs()
        Select Case birthDeathRecord.Type
            Case Tyler.BirthAndDeath.Enums.Types.Death
                tabDeath.PageVisible = True
                tabSections.SelectedTabPage = tabDeath
                DeathNameTextBox.Text = birthDeathRecord.Name
                DeathBirthDatePicker.Text = ShortDateText(birthDeathRecord.BirthDate)
                DeathDeathDatePicker.Text = ShortDateText(birthDeathRecord.DeathDate)
                DeathSSNTextBox.Text = birthDeathRecord.SSN
                DeathMothersNameTextBox.Text = birthDeathRecord.Mother
                DeathFathersNameTextBox.Text = birthDeathRecord.Father
                DeathMaleRadioButton.Checked = String.Equals(birthDeathRecord.Gender, "male", StringComparison.OrdinalIgnoreCase)
                DeathFemaleRadioButton.Checked = String.Equals(birthDeathRecord.Gender, "female", StringComparison.OrdinalIgnoreCase)
                ' The return address is the document's, which OpenDoc read into mReturnTo.
                DeathReturnToLabel.Text = FormatAddress(mReturnTo)
            Case Else
                tabBirth.PageVisible = True
                tabSections.SelectedTabPage = tabBirth
                BirthNameTextBox.Text = birthDeathRecord.Name
                BirthDatePicker.Text = ShortDateText(birthDeathRecord.BirthDate)
                BirthCityTextBox.Text = birthDeathRecord.CityBirth
                BirthCountyTextBox.Text = birthDeathRecord.CountyBirth
                BirthMothersNameTextBox.Text = birthDeathRecord.Mother
                BirthFathersNameTextBox.Text = birthDeathRecord.Father
                BirthMaleRadioButton.Checked = String.Equals(birthDeathRecord.Gender, "male", StringComparison.OrdinalIgnoreCase)
                BirthFemaleRadioButton.Checked = String.Equals(birthDeathRecord.Gender, "female", StringComparison.OrdinalIgnoreCase)
        End Select

        If Not imagesLoaded Then
            ' A layer must exist before images load, because CurrentLayer is used further down.
            If ImageControl.imgMain.Annotations.Layers.Count = 0 Then
                ImageControl.imgMain.Annotations.Layers.Add(New Atalasoft.Annotate.UI.LayerAnnotation)
            End If

            LoadImages()
            ' Thumbnails are built only while the form is visible; bThumbsLoaded = False marks
            ' them for a later load.
            If Me.Visible = True Then
                LoadThumbs()
            Else
                bThumbsLoaded = False
            End If

            ImageControl.imgMain.Annotations.CurrentLayer.Visible = True
            tbbShowAnnotations.Down = True
        End If

        _birthDeath = birthDeathRecord
        bIsNewDoc = False
        SetControlLockState(True)
        ' As for a new record, the instrument is the one the record was made with.
        cboInstrument.Enabled = False
        btnMoreInstruments.Enabled = False

        ' Cleared after all loads, so the freshly opened record starts unchanged.
        bDirty = False
        SetFormCaption()
    End Sub

    ''' <summary>A record's date as the date pickers show it; "" for none.</summary>
    Private Function ShortDateText(ByVal value As Date?) As String
        Return If(value.HasValue, value.Value.ToShortDateString, "")
    End Function

#End Region

End Class
