Partial Friend NotInheritable Class clsDbtblBin
    ''' <summary>
    ''' Represents the strongly named DataTable class.
    ''' </summary>
    Partial Friend Class clsDttblBin
        Inherits TypedTableBase(Of clsDrtblBin)

        ''' <summary>
        ''' Column references for the typed accessors below. The parameterless constructor fills
        ''' them through InitClass and the serialization constructor through InitVars; the
        ''' constructor taking a DataTable calls neither, so after it these stay Nothing.
        ''' </summary>
        Private m_dcBinID As DataColumn
        Private m_dcBinSheetID As DataColumn
        Private m_dcBinDate As DataColumn
        Private m_dcBinTime As DataColumn
        Private m_dcBinDestinationID As DataColumn
        Private m_dcBinBoatID As DataColumn
        Private m_dcBinFishSpeciesID As DataColumn
        Private m_dcBinProductID As DataColumn
        Private m_dcBinTotalWeight As DataColumn
        Private m_dcBinTotalCount As DataColumn
        Private m_dcBinTemperature As DataColumn
        Private m_dcBinAccurateWeight As DataColumn
        Private m_dcBinMix As DataColumn
        Private m_dcBinSplit As DataColumn
        Private m_dcBoxSerialNo As DataColumn
        Private m_dcBinMark As DataColumn
        Private m_dcBinGradeMaxWeight As DataColumn
        Private m_dcBinGradeMinWeight As DataColumn
        Private m_dcBinGraderBay As DataColumn
        Private m_dcBinPalletID As DataColumn
        Private m_dcBinPalletIDPart As DataColumn
        Private m_dcBinNote As DataColumn
        Private m_dcBinNewWeight As DataColumn
        ''' <summary>
        ''' SSMA_TimeStamp is a column of this table, but none of the INSERT or UPDATE statements in
        ''' clsDbtblBin write it.
        ''' </summary>
        Private m_dcSSMA_TimeStamp As DataColumn

        '''// <summary>
        '''Initialize a new instance of the <see cref='clsDttblBin'/> class.
        '''// </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "tblBin"
            ' BeginInit and EndInit bracket the column setup so the DataTable defers its
            ' initialization work until all columns exist.
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        '''// <summary>
        '''Initialize a new instance of the <see cref='clsDttblBin'/> class from the given table.
        '''// </summary>
        Friend Sub New(ByVal table As DataTable)

            ' Copies settings only, not columns or rows. table must belong to a DataSet, because
            ' each comparison below reads table.DataSet, which is Nothing for a standalone table
            ' and throws NullReferenceException.
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are set only where the source differs from its
            ' DataSet. Leaving them unset lets this table keep following whichever DataSet it
            ' joins.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name, so two CultureInfo objects for the same
            ' culture count as equal.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Used when a serialized table is read back. The base constructor restores the schema and
        ''' rows, and only InitVars runs afterwards, not InitClass.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinID" column.
        '''// </summary>
        Public ReadOnly Property BinIDColumn As DataColumn
            Get
                ' Like every column accessor below, this returns Nothing when its field was never
                ' set, as after the constructor taking a DataTable.
                Return Me.m_dcBinID
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinSheetID" column.
        '''// </summary>
        Public ReadOnly Property BinSheetIDColumn As DataColumn
            Get
                Return Me.m_dcBinSheetID
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinDate" column.
        '''// </summary>
        Public ReadOnly Property BinDateColumn As DataColumn
            Get
                Return Me.m_dcBinDate
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinTime" column.
        '''// </summary>
        Public ReadOnly Property BinTimeColumn As DataColumn
            Get
                Return Me.m_dcBinTime
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinDestinationID" column.
        '''// </summary>
        Public ReadOnly Property BinDestinationIDColumn As DataColumn
            Get
                Return Me.m_dcBinDestinationID
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinBoatID" column.
        '''// </summary>
        Public ReadOnly Property BinBoatIDColumn As DataColumn
            Get
                Return Me.m_dcBinBoatID
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinFishSpeciesID" column.
        '''// </summary>
        Public ReadOnly Property BinFishSpeciesIDColumn As DataColumn
            Get
                Return Me.m_dcBinFishSpeciesID
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinProductID" column.
        '''// </summary>
        Public ReadOnly Property BinProductIDColumn As DataColumn
            Get
                Return Me.m_dcBinProductID
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinTotalWeight" column.
        '''// </summary>
        Public ReadOnly Property BinTotalWeightColumn As DataColumn
            Get
                Return Me.m_dcBinTotalWeight
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinTotalCount" column.
        '''// </summary>
        Public ReadOnly Property BinTotalCountColumn As DataColumn
            Get
                Return Me.m_dcBinTotalCount
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinTemperature" column.
        '''// </summary>
        Public ReadOnly Property BinTemperatureColumn As DataColumn
            Get
                Return Me.m_dcBinTemperature
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinAccurateWeight" column.
        '''// </summary>
        Public ReadOnly Property BinAccurateWeightColumn As DataColumn
            Get
                Return Me.m_dcBinAccurateWeight
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinMix" column.
        '''// </summary>
        Public ReadOnly Property BinMixColumn As DataColumn
            Get
                Return Me.m_dcBinMix
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinSplit" column.
        '''// </summary>
        Public ReadOnly Property BinSplitColumn As DataColumn
            Get
                Return Me.m_dcBinSplit
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BoxSerialNo" column.
        '''// </summary>
        Public ReadOnly Property BoxSerialNoColumn As DataColumn
            Get
                Return Me.m_dcBoxSerialNo
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinMark" column.
        '''// </summary>
        Public ReadOnly Property BinMarkColumn As DataColumn
            Get
                Return Me.m_dcBinMark
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinGradeMaxWeight" column.
        '''// </summary>
        Public ReadOnly Property BinGradeMaxWeightColumn As DataColumn
            Get
                Return Me.m_dcBinGradeMaxWeight
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinGradeMinWeight" column.
        '''// </summary>
        Public ReadOnly Property BinGradeMinWeightColumn As DataColumn
            Get
                Return Me.m_dcBinGradeMinWeight
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinGraderBay" column.
        '''// </summary>
        Public ReadOnly Property BinGraderBayColumn As DataColumn
            Get
                Return Me.m_dcBinGraderBay
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinPalletID" column.
        '''// </summary>
        Public ReadOnly Property BinPalletIDColumn As DataColumn
            Get
                Return Me.m_dcBinPalletID
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinPalletIDPart" column.
        '''// </summary>
        Public ReadOnly Property BinPalletIDPartColumn As DataColumn
            Get
                Return Me.m_dcBinPalletIDPart
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinNote" column.
        '''// </summary>
        Public ReadOnly Property BinNoteColumn As DataColumn
            Get
                Return Me.m_dcBinNote
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "BinNewWeight" column.
        '''// </summary>
        Public ReadOnly Property BinNewWeightColumn As DataColumn
            Get
                Return Me.m_dcBinNewWeight
            End Get
        End Property

        '''// <summary>
        '''Gets the <see cref='DataColumn'/> for the "SSMA_TimeStamp" column.
        '''// </summary>
        Public ReadOnly Property SSMA_TimeStampColumn As DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count also counts rows marked Deleted that have not yet been accepted, so it can
        ''' exceed the number of live bins. As an instance member, this property takes precedence
        ''' over the LINQ Count extension on the enumerable base type.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblBin
            Get
                ' index must lie in 0 to Count - 1, otherwise Rows throws
                ' IndexOutOfRangeException. A row that is not a clsDrtblBin throws
                ' InvalidCastException.
                Return CType(Me.Rows(index), clsDrtblBin)
            End Get
        End Property

        ''' <summary>
        ''' Declared events fire only through RaiseEvent; handlers must match the
        ''' tblBinRowChangeEventHandler signature.
        ''' </summary>
        Public Event tblBinRowChanging As tblBinRowChangeEventHandler

        Public Event tblBinRowChanged As tblBinRowChangeEventHandler

        Public Event tblBinRowDeleting As tblBinRowChangeEventHandler

        Public Event tblBinRowDeleted As tblBinRowChangeEventHandler

    End Class 'clsDttblBin
End Class
