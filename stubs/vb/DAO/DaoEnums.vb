' Stand-in for the enumerations of DAO (Data Access Objects, the Jet database engine's object
' library): the values the program names, with DAO's numbers.
Namespace DAO

    Public Enum RecordsetTypeEnum
        dbOpenTable = 1
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
        dbOpenForwardOnly = 8
    End Enum

    Public Enum RecordsetOptionEnum
        dbReadOnly = 4
        dbAppendOnly = 8
        dbSeeChanges = 512
    End Enum

    Public Enum LockTypeEnum
        dbOptimistic = 3
    End Enum

    Public Enum DataTypeEnum
        dbBoolean = 1
        dbByte = 2
        dbInteger = 3
        dbLong = 4
        dbCurrency = 5
        dbSingle = 6
        dbDouble = 7
        dbDate = 8
        dbText = 10
        dbLongBinary = 11
        dbMemo = 12
    End Enum

    Public Enum FieldAttributeEnum
        dbAutoIncrField = 16
    End Enum

    Public Enum EditModeEnum
        dbEditNone = 0
        dbEditInProgress = 1
        dbEditAdd = 2
    End Enum

    Public Enum UpdateTypeEnum
        dbUpdateRegular = 1
    End Enum

    Public Enum WorkspaceTypeEnum
        dbUseJet = 2
    End Enum

    Public Enum IdleEnum
        dbFreeLocks = 1
        dbRefreshCache = 8
    End Enum

    Public Enum SetOptionEnum
        dbMaxLocksPerFile = 62
    End Enum

    ''' <summary>DAO's constants that the program names without their enumeration (VB6 style),
    ''' where a file imports DAO.</summary>
    Public Module Constantes
        Public Const dbOpenDynaset As RecordsetTypeEnum = RecordsetTypeEnum.dbOpenDynaset
    End Module

End Namespace
