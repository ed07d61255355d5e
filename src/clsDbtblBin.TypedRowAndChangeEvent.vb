' Strongly typed row for the bin table. Each property reads or writes one column of the underlying
' DataRow through the column objects held by the owning table in m_dttblBin. Each nullable column
' gets a paired IsXNull check and SetXNull writer. Callers are expected to test IsXNull before
' reading, because the getters cast directly and turn a DBNull cast failure into a
' StrongTypingException. The nested event-args class carries a typed row and the DataRowAction for
' the row-change handler declared in clsDstblBin.
Option Strict Off
Option Explicit On

Partial Friend NotInheritable Class clsDbtblBin

    Partial Friend Class clsDrtblBin
        Inherits DataRow

        ''' <summary>
        ''' The value is stored as a Single. Reading a DBNull cell makes CType throw
        ''' InvalidCastException, which is rethrown as StrongTypingException with the original as
        ''' inner exception, so a null column never reads back as 0.
        ''' </summary>
        Public Property BinGradeMinWeight() As Single
            Get
                Try
                    Return CType(Me(Me.m_dttblBin.BinGradeMinWeightColumn), Single)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'BinGradeMinWeight' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Single)
                ' Writing through the DataRow indexer goes through the column's type handling and
                ' raises the normal column and row change events of the table.
                Me(Me.m_dttblBin.BinGradeMinWeightColumn) = value
            End Set
        End Property

        Public Function IsBinGradeMinWeightNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinGradeMinWeightColumn)
        End Function

        Public Sub SetBinGradeMinWeightNull()
            ' DBNull, not Nothing, is what marks the cell null, so IsBinGradeMinWeightNull returns
            ' True afterwards.
            Me(Me.m_dttblBin.BinGradeMinWeightColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This follows the same pattern as BinGradeMinWeight for an Integer column; call
        ''' IsBinGraderBayNull first to avoid the StrongTypingException.
        ''' </summary>
        Public Property BinGraderBay() As Integer
            Get
                Try
                    Return CType(Me(Me.m_dttblBin.BinGraderBayColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'BinGraderBay' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblBin.BinGraderBayColumn) = value
            End Set
        End Property

        Public Function IsBinGraderBayNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinGraderBayColumn)
        End Function

        Public Sub SetBinGraderBayNull()
            Me(Me.m_dttblBin.BinGraderBayColumn) = System.Convert.DBNull
        End Sub

        Public Property BinPalletID() As Integer
            Get
                Try
                    Return CType(Me(Me.m_dttblBin.BinPalletIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'BinPalletID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblBin.BinPalletIDColumn) = value
            End Set
        End Property

        Public Function IsBinPalletIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinPalletIDColumn)
        End Function

        Public Sub SetBinPalletIDNull()
            Me(Me.m_dttblBin.BinPalletIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This String column keeps the same null rule: an unset cell raises StrongTypingException
        ''' rather than returning Nothing.
        ''' </summary>
        Public Property BinPalletIDPart() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblBin.BinPalletIDPartColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'BinPalletIDPart' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblBin.BinPalletIDPartColumn) = value
            End Set
        End Property

        Public Function IsBinPalletIDPartNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinPalletIDPartColumn)
        End Function

        Public Sub SetBinPalletIDPartNull()
            Me(Me.m_dttblBin.BinPalletIDPartColumn) = System.Convert.DBNull
        End Sub

        Public Property BinNote() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblBin.BinNoteColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'BinNote' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblBin.BinNoteColumn) = value
            End Set
        End Property

        Public Function IsBinNoteNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinNoteColumn)
        End Function

        Public Sub SetBinNoteNull()
            Me(Me.m_dttblBin.BinNoteColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The weight is held as a String here, unlike the Single minimum weight, so any numeric
        ''' parsing is left to the caller.
        ''' </summary>
        Public Property BinNewWeight() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblBin.BinNewWeightColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'BinNewWeight' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblBin.BinNewWeightColumn) = value
            End Set
        End Property

        Public Function IsBinNewWeightNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinNewWeightColumn)
        End Function

        Public Sub SetBinNewWeightNull()
            Me(Me.m_dttblBin.BinNewWeightColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' There is no Try block and no IsNull or SetNull pair here, so a DBNull cell surfaces as a
        ''' plain InvalidCastException from CType.
        ''' </summary>
        Public Property SSMA_TimeStamp() As Byte()
            Get
                Return CType(Me(Me.m_dttblBin.SSMA_TimeStampColumn), Byte())
            End Get
            Set(ByVal value As Byte())
                Me(Me.m_dttblBin.SSMA_TimeStampColumn) = value
            End Set
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDttblBinRowChangeEventArgs
        Inherits System.EventArgs

        ''' <summary>
        ''' Both fields are set only in the constructor, so the arguments cannot change once raised.
        ''' </summary>
        Private eventRow As clsDrtblBin
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The row argument is the typed row that changed, and the action argument is the
        ''' DataRowAction describing the change.
        ''' </summary>
        Public Sub New(ByVal row As clsDrtblBin, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblBin
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
