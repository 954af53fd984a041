' The birth and death module (Tyler.BirthAndDeath): namespaces that DocuPro's files import
' (BrateNo/frmDocument.vb imports Workflow, frmStartPage.15.vb imports Service) but from which they
' use no type. Declared so that those imports resolve.

Namespace Global.Tyler.BirthAndDeath.Workflow
End Namespace

Namespace Global.Tyler.BirthAndDeath.Service
End Namespace
