''' <summary>
''' Holds one article as a plain data record: each property reads and writes its own private field
''' with no checks or side effects. Type defaults to Notice, the second ArticleType member, stored
''' as Long value 1 after Announcement's 0. Timed starts False, and Result starts at
''' DialogResult.None because its field is never initialized. Only ArticleID and Title carry
''' Description and Category("Info") attributes, which components such as the Windows Forms
''' PropertyGrid use to describe and group these two properties.
''' </summary>
Public Class cArticle

#Region "Class Variable"

    Public Enum ArticleType As Long

        Announcement
        Notice

    End Enum

    Private mArticleID As Long
    Private mTitle As String
    Private mContent As String
    Private mArticleType As ArticleType = ArticleType.Notice
    Private mTimed As Boolean
    Private mResult As System.Windows.Forms.DialogResult
#End Region

#Region "Class Properties"

    <System.ComponentModel.Description("This is the ID of the article")> _
    <System.ComponentModel.Category("Info")> _
    Property ArticleID() As Long
        Get
            Return mArticleID
        End Get
        Set(ByVal value As Long)
            mArticleID = value
        End Set
    End Property

    <System.ComponentModel.Description("This is the article title string.")> _
    <System.ComponentModel.Category("Info")> _
    Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
        End Set
    End Property

    Property Content() As String
        Get
            Return mContent
        End Get
        Set(ByVal value As String)
            mContent = value
        End Set
    End Property

    Property Type() As ArticleType
        Get
            Return mArticleType
        End Get
        Set(ByVal value As ArticleType)
            mArticleType = value
        End Set
    End Property

    Property Timed() As Boolean
        Get
            Return mTimed
        End Get
        Set(ByVal value As Boolean)
            mTimed = value
        End Set
    End Property

    Property Result() As System.Windows.Forms.DialogResult
        Get
            Return mResult
        End Get
        Set(ByVal value As System.Windows.Forms.DialogResult)
            mResult = value
        End Set
    End Property

#End Region

End Class
