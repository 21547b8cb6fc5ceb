Imports System.Security

Namespace createPayables
''' <summary>
''' What processPayables.processPayableTMTransactions needs besides the batch: the document date
''' and description of the payables transactions, the directory of the eConnect schemas and the
''' company connection string.
''' </summary>
Public Class PMLite
    Public Property DocDate As Date
    Public Property TrxDescription As String
    Public Property EconnectSchemaDirectory As String
    Public Property ConnectionString As SecureString
End Class
End Namespace
