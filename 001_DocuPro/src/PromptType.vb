' The kinds of auto-index prompt (AutoIndexPromptTypes.PromptTypeID): a subdivision name found by
' auto-indexing that matched no subdivision and waits for the clerk to map it to one.
Public Enum PromptType As Integer
    Subdivision = 1
End Enum
