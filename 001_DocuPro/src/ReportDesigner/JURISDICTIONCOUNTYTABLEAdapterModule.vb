Namespace ReportDesigner
Partial Class JURISDICTIONCOUNTYTABLEAdapter
    Inherits Global.System.ComponentModel.Component


End Class
End Namespace
