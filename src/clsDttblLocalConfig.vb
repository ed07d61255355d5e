Option Strict Off
Option Explicit On


Partial Friend NotInheritable Class clsDbtblLocalConfig

    Partial Friend Class clsDttblLocalConfig
        Inherits TypedTableBase(Of clsDrtblLocalConfig)




#Region " Class Member Declarations "
        ''' <summary>
        ''' One field for each of the four columns that the Fill methods select into the
        ''' "tblLocalConfig" table.
        ''' </summary>
        Private m_dcLocalConfigID, m_dcLocalConfigMachine, m_dcLocalConfigKey, _
        m_dcLocalConfigValue As DataColumn


#End Region

#Region "Event Code"
#End Region

    End Class

End Class
