' NewsList: the start page's news (WPF, hosted in NewsListHost). TheList's ItemsSource is the
' CachedArticles rows, newest first (frmStartPage.LoadNews); each shows its title, date and text,
' an announcement's title (Type 0, as cArticle.ArticleType numbers them) in red.

Public Class NewsList

End Class
