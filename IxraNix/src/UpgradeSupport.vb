' Holds one shared DAO database engine, created when the module is first used.
Option Strict Off
Option Explicit On
Module UpgradeSupport

	Friend DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngineClass()


End Module
