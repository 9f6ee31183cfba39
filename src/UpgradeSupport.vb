Option Strict Off
Option Explicit On
''' <summary>
''' The engine is created once, the first time this module is used (the DAO stand-in in stubs/).
''' </summary>
Module UpgradeSupport
	' -----------------------------------------------------------------------------------------------------------------------
	' 
	'             DAO 関数へ DBEngine が指定されない場合、すべてこれを参照します。
	'             
	'               Alternative for DBEngine
	'
	Friend DAODBEngine_definst As Microsoft.Office.Interop.Access.Dao.DBEngine = New Microsoft.Office.Interop.Access.Dao.DBEngine
    'End of Module UpgradeSupport
End Module
