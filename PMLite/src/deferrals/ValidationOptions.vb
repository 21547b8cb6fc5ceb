Namespace deferrals
''' <summary>
''' All flags start False, so a field with a new instance is never checked.
''' </summary>
Friend Class ValidationOptions

#Region "Fields"
    Private _notempty As Boolean = False
    Private _notzero As Boolean = False
    Private _validateexists As Boolean = False
    Private _required As Boolean = False
#End Region

#Region "Components"

    'Is the field set as a required field in GP.
    Public Property Required() As Boolean
        Get
            Return _required
        End Get
        Set(ByVal value As Boolean)
            _required = value
        End Set
    End Property

    'should the code check against the psoft data for this information
    'Requirements:
    ' -- The connclass needs to be passed to the validate routine 
    Public Property Exists() As Boolean
        Get
            Return _validateexists
        End Get
        Set(ByVal value As Boolean)
            _validateexists = value
        End Set
    End Property

    ''' <summary>
    ''' validateData handles NotZero exactly like NotEmpty.
    ''' </summary>
    Public Property NotZero() As Boolean
        Get
            Return _notzero
        End Get
        Set(ByVal value As Boolean)
            _notzero = value
        End Set
    End Property

    Public Property NotEmpty() As Boolean
        Get
            Return _notempty
        End Get
        Set(ByVal value As Boolean)
            _notempty = value
        End Set
    End Property

#End Region

End Class
End Namespace
