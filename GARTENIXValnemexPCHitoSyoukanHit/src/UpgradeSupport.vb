' Exposes one program-wide DAO database engine, created when this module first initializes.
Option Explicit On
Option Strict On

Module UpgradeSupport
	
	Public DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngineClass
	
End Module
