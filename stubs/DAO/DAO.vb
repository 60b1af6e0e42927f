' Stand-in for Microsoft DAO (Access/Jet through COM), which is not to be had here.
Namespace DAO
    Public Enum RecordsetTypeEnum
        dbOpenTable = 1
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
    End Enum
    Public Enum RecordsetOptionEnum
        dbSeeChanges = 512
    End Enum
    Public Enum LockTypeEnum
        dbPessimistic = 2
        dbOptimistic = 3
    End Enum
    Public Enum DataTypeEnum
        dbBoolean = 1
        dbInteger = 3
        dbLong = 4
        dbSingle = 6
        dbDouble = 7
        dbDate = 8
        dbText = 10
    End Enum
    Public Class DBEngine
    End Class
    Public Class Database
    End Class
    Public Class Recordset
    End Class
    Public Class TableDef
    End Class
    Public Class Field
    End Class
End Namespace
