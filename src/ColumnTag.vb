''' <summary>
''' Holds three strings that name a table, a column and a key. The constructor sets all three
''' together, and plain read-write properties with no checks let callers change them afterwards.
''' </summary>
Public Class ColumnTag

    Private _TableName As String
    Public Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal Value As String)
            _TableName = Value
        End Set
    End Property

    Private _ColumnName As String
    Public Property ColumnName() As String
        Get
            Return _ColumnName
        End Get
        Set(ByVal Value As String)
            _ColumnName = Value
        End Set
    End Property

    Private _KeyName As String
    Public Property KeyName() As String
        Get
            Return _KeyName
        End Get
        Set(ByVal Value As String)
            _KeyName = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigns through the properties rather than the fields. Any argument, including Nothing or an
    ''' empty string, is stored as given.
    ''' </summary>
    Public Sub New(ByVal strTable As String, ByVal strColumn As String, ByVal strKey As String)
        Me.TableName = strTable
        Me.ColumnName = strColumn
        Me.KeyName = strKey
    End Sub

End Class
