' Holds the settings for emailing an exported report: the recipient, carbon-copy and blind-copy
' address lists, the subject and body, the export format and disk destination, and several flags
' and identifiers that are stored as given. Each address list is kept in an ArrayList but read and
' written as one semicolon-separated string. Setting the string splits it and trims each entry,
' and getting it rejoins the entries with semicolons. Copy pushes some of these values onto
' another instance through its public properties, so the target rebuilds its address lists from
' the joined strings.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports TWO.Shared

''' <summary>
''' ComClass exposes the public properties and Copy to COM clients as well as to .NET callers.
''' </summary>
<ComClass()> _
Public Class SendMailOptions

#Region "Internal Variable"

    ''' <summary>
    ''' These three lists hold trimmed strings and may hold empty entries, because the setters keep
    ''' every piece that Split returns. For example, "a;;b" yields three items, one of them empty.
    ''' </summary>
    Dim _recipientList As New ArrayList
    Dim _carboncopylist As New ArrayList
    Dim _blindcarboncopy As New ArrayList
    Dim _exportFormat As Short
    Dim _diskoptions As CrystalDecisions.Shared.DiskFileDestinationOptions
    Dim _subject As String
    Dim _mailBodyMessage As String

    Dim _autosendemail As Boolean
    Dim _emailclient As Integer = 0
    Dim _emailsendloglocatioon As String
    Dim _controlid As String
    Dim _savetofile As Boolean
    Dim _documentid As String
    Dim _debugFakeSend As Boolean
#End Region

    Public Property DebugFakeSend() As Boolean
        Get
            Return _debugFakeSend
        End Get
        Set(ByVal value As Boolean)
            _debugFakeSend = value
        End Set
    End Property

    Public Property DocumentID() As String
        Get
            Return _documentid
        End Get
        Set(ByVal value As String)
            _documentid = value
        End Set
    End Property

    Public Property SaveToFile() As Boolean
        Get
            Return _savetofile
        End Get
        Set(ByVal value As Boolean)
            _savetofile = value
        End Set
    End Property

    ''' <summary>
    ''' The same join and split logic is repeated in CarbonCopy and Recipients.
    ''' </summary>
    Public Property BlindCarbonCopy() As String
        Get
            Dim i As String = String.Empty
            Dim item As Object

            For Each item In (_blindcarboncopy)
                ' Each item is followed by a semicolon, so the result always ends with one extra
                ' separator that the next step removes.
                i = i & item.ToString.Trim & ";"
            Next

            If Not String.IsNullOrEmpty(i) Then
                ' Drops that final semicolon. For example, {"a@x","b@y"} builds "a@x;b@y;" and
                ' returns "a@x;b@y". A list holding one empty item builds ";", which passes the
                ' empty check and returns an empty string.
                Return i.Trim.Substring(0, Len(i.Trim) - 1)
            Else
                Return String.Empty
            End If

        End Get
        Set(ByVal value As String)
            ' Clearing first makes each assignment replace the list rather than append to it. A
            ' null or empty value therefore leaves the list empty.
            _blindcarboncopy.Clear()

            If String.IsNullOrEmpty(value) Then
                _blindcarboncopy.Clear()
            Else
                Dim k() As String
                Dim j As Integer
                Dim l As String

                ' Split returns one element when there is no separator. For example, "a@x" gives
                ' {"a@x"}, and "a@x; b@y" gives {"a@x"," b@y"}, which are trimmed to two entries.
                k = Split(value, ";")

                For j = 0 To k.Length - 1
                    l = k(j)
                    _blindcarboncopy.Add(l.Trim)
                Next
            End If

        End Set
    End Property

    Public Property ControlID() As String
        Get

            Return _controlid

        End Get
        Set(ByVal value As String)
            _controlid = value
        End Set
    End Property

    Public Property EmailSendLogLocation() As String
        Get
            Return _emailsendloglocatioon
        End Get
        Set(ByVal value As String)
            _emailsendloglocatioon = value
        End Set
    End Property

    Public Property EmailClient() As Integer
        Get
            Return _emailclient
        End Get
        Set(ByVal value As Integer)

            _emailclient = value

        End Set
    End Property

    Public Property AutoSend() As Boolean
        Get

            Return _autosendemail

        End Get
        Set(ByVal value As Boolean)
            _autosendemail = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same storage and round trip as BlindCarbonCopy, applied to _carboncopylist.
    ''' </summary>
    Public Property CarbonCopy() As String
        Get
            Dim i As String = String.Empty
            Dim item As Object

            For Each item In (_carboncopylist)
                i = i & item.ToString.Trim & ";"
            Next

            If Not String.IsNullOrEmpty(i) Then
                Return i.Trim.Substring(0, Len(i.Trim) - 1)
            Else
                Return String.Empty
            End If
        End Get
        Set(ByVal value As String)
            _carboncopylist.Clear()

            If String.IsNullOrEmpty(value) Then
                _carboncopylist.Clear()
            Else
                Dim k() As String
                Dim j As Integer
                Dim l As String

                k = Split(value, ";")

                For j = 0 To k.Length - 1
                    l = k(j)
                    _carboncopylist.Add(l.Trim)
                Next
            End If

        End Set
    End Property

    Public Property MailBodyMessage() As String
        Get
            Return _mailBodyMessage
        End Get
        Set(ByVal value As String)
            _mailBodyMessage = TWO.Shared.Common.IsNull(value, String.Empty)
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return _subject
        End Get
        Set(ByVal value As String)
            _subject = TWO.Shared.Common.IsNull(value, String.Empty)
        End Set
    End Property

    Public Property DiskOptions() As CrystalDecisions.Shared.DiskFileDestinationOptions
        Get
            Return _diskoptions
        End Get
        Set(ByVal value As CrystalDecisions.Shared.DiskFileDestinationOptions)
            _diskoptions = value
        End Set
    End Property

    Public Property ExportFormat() As Short
        Get
            Return _exportFormat
        End Get
        Set(ByVal value As Short)
            _exportFormat = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same storage and round trip as BlindCarbonCopy, applied to _recipientList.
    ''' </summary>
    Public Property Recipients() As String
        Get
            Dim i As String = String.Empty
            Dim item As Object

            For Each item In (_recipientList)
                i = i & item.ToString.Trim & ";"
            Next

            If Not String.IsNullOrEmpty(i) Then
                Return i.Trim.Substring(0, Len(i.Trim) - 1)
            Else
                Return String.Empty
            End If
        End Get
        Set(ByVal value As String)
            _recipientList.Clear()

            If String.IsNullOrEmpty(value) Then
                _recipientList.Clear()
            Else
                Dim k() As String
                Dim j As Integer
                Dim l As String

                k = Split(value, ";")

                For j = 0 To k.Length - 1
                    l = k(j)
                    _recipientList.Add(l.Trim)
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Copies eight settings. DocumentID, ControlID, SaveToFile, EmailSendLogLocation,
    ''' BlindCarbonCopy and DebugFakeSend are not copied, so the target keeps its own values for
    ''' them. The ByRef reference is only used to set members and is never reassigned.
    ''' </summary>
    Public Sub Copy(ByRef nSendMailCls As SendMailOptions)
        With nSendMailCls
            .AutoSend = Me.AutoSend
            ' The address lists travel as joined strings, so the target's property setters clear
            ' and re-split them into its own ArrayLists.
            .CarbonCopy = Me.CarbonCopy
            .DiskOptions = Me.DiskOptions
            .EmailClient = Me.EmailClient
            .ExportFormat = Me.ExportFormat
            .MailBodyMessage = Me.MailBodyMessage
            .Recipients = Me.Recipients
            .Subject = Me.Subject

        End With
    End Sub

End Class
