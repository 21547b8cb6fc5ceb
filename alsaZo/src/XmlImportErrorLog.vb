Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The error log report that CRViewer and ErrHandler show. Its layout is the report engine's part,
''' so the class only names the report.
''' </summary>
Public Class XmlImportErrorLog
    Inherits ReportClass

End Class
