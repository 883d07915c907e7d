Option Strict Off
Option Explicit On
''' <summary>
''' The database classes as the data classes compare them with HSIS.BDClasse; the values are those
''' of eBancos (CR77LibLogin), which sets HSIS.BDClasse from the provider's "DBMS Name".
''' </summary>
Friend Enum enumBDClasse As Short
    bdAcccess = eBancos.Access
    bdSQLServer = eBancos.SQLServer
    bdOracle = eBancos.Oracle
    bdPostgres = eBancos.POSTGRES
End Enum
