Option Strict Off
Option Explicit On


Partial Friend NotInheritable Class clsDbtblLocalConfig

    Partial Friend Class clsDttblLocalConfig
        Inherits TypedTableBase(Of clsDrtblLocalConfig)




#Region " Class Member Declarations "
        ''' <summary>
        ''' The field of the LocalConfigID column that the Fill methods select into the
        ''' "tblLocalConfig" table; the other three columns' fields are in clsDbtblLocalConfig.Designer.vb.
        ''' </summary>
        Private m_dcLocalConfigID As DataColumn


#End Region

#Region "Event Code"
#End Region

    End Class

End Class
