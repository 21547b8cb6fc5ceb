' Holds a report source and, through rptShow, displays it in a newly created viewer form rather
' than in this instance.
Imports CrystalDecisions.Windows.Forms

<ComClass()> _
Public Class CRViewer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private _reportsource As Object
    Private rptXmlLog As New alsaZo.XmlImportErrorLog

    Public Property Reportsource() As Object
        Get
            Return _reportsource
        End Get
        Set(value As Object)
            _reportsource = value
        End Set
    End Property


    Public Sub rptShow()
        ' Each call opens another window, and only its embedded viewer gets the source, not its
        ' Reportsource property.
        Dim vwr As New CRViewer

        vwr.CrystalReportViewer1.ReportSource = Reportsource
        vwr.Show()
        vwr.Refresh()
    End Sub
End Class
