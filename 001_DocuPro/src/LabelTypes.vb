' The kinds of label layout (LabelDefinition.LabelType) and the label definition ids that the
' program names itself (LabelController.GetUserDefinedLabelDefinitions, LabelDefinitions table).

''' <summary>
''' What a label layout is for: the first or second document label (each to its own workstation
''' printer, doc_label_printer and doc_label_printer_secondary), the return label
''' (return_label_printer), or a stamp placed on a page image during eRecording review. A layout
''' saved without a type reads back as DocumentLabel.
''' </summary>
Public Enum LabelTypeEnum As Integer
    DocumentLabel = 0
    DocumentLabelSecondary = 1
    ReturnLabel = 2
    StampLabel = 3
End Enum

''' <summary>
''' Label definition ids (LabelDefinitions.DefinitionID) that the code looks for: Alliance2020 is
''' the definition that gives the second document label when an instrument names none
''' (modMain.GetLabel with Secondary).
''' </summary>
Public Enum enum_Label As Integer
    Alliance2020 = 2
End Enum
