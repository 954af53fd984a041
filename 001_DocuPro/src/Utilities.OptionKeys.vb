' Option keys reached through a shared instance per group (OptionKeys.GlobalKeys.Instance, or
' OptionKeys.AKeys(Of OptionKeys.GlobalKeys).Instance): the legal grid's sixty-fourth sections.
Namespace Global.DocuPro.Utilities

    Public NotInheritable Class OptionKeys

        ''' <summary>A group of keys with one shared instance.</summary>
        Public MustInherit Class AKeys(Of T As {AKeys(Of T), New})
            Public Shared ReadOnly Property Instance As New T
        End Class

        Public Class GlobalKeys
            Inherits AKeys(Of GlobalKeys)
            ''' <summary>"yes": legals resolve to sixty-fourths of a section (NE4NE4NE4) instead of sixteenths.</summary>
            Public ReadOnly Property UseSixtyFourthSections As String = "use_sixtyfourth_sections"
        End Class
    End Class

End Namespace
