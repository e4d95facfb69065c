' Holds one shared DAO database engine and returns it through getEngine.
Imports DAO
Public Module UpgradeSupport

    Public DAODBEngine_definst As New DAO.DBEngine

    Public Function getEngine() As DAO.DBEngine
        Return DAODBEngine_definst
    End Function
End Module
