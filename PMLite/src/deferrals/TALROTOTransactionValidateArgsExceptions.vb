' Carries the result of TALROTOTransaction.validateData as two parallel arrays: FieldNames(i)
' names the field whose failure is ErrorMessage(i). Both arrays stay Nothing until validateData
' records its first error.
Imports Microsoft.Dynamics.GP.eConnect.Serialization

Namespace deferrals
Friend Class TALROTOTransactionValidateArgsExceptions

#Region "Constructors"
    Public Sub New()

    End Sub

#End Region

#Region "Fields"

    Private _fieldnames() As String
    Private _errormessage() As String

#End Region

#Region "Components"

    Public Property ErrorMessage() As String()
        Get
            Return _errormessage
        End Get
        Set(ByVal value As String())
            _errormessage = value
        End Set
    End Property

    Public Property FieldNames() As String()
        Get
            Return _fieldnames
        End Get
        Set(ByVal value As String())
            _fieldnames = value
        End Set
    End Property

#End Region

End Class
End Namespace
