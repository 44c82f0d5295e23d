' The DPS version (zDPSVersion.DPSVersionID, held in g_DPSConfiguration.DPSVersionID) under the
' names its callers compare it with. The seeded versions are 1 (single piles numbered by area,
' steel pipes from the pipe register) and 2 (piles by zone, pitched sections).
' VB names are not case-sensitive: DPSVersion and DPSVERSION are one enum.

Public Enum eDPSVersion
    Ixdavex = 1
    Garviza = 2
End Enum

Public Enum DPSVersionType
    GroundBase_White = 1
    DeepWater_Orange = 2
End Enum

Public Class GlobalEnum
    Public Enum DPSVersionOption
        Piling = 1
        TPile = 2
    End Enum
End Class

Public Enum VersionID
    [Default] = 1
    StadiumRail = 2
End Enum

Public Enum DPSVersion
    Valtatia = 1
    CoffsHarbour = 2
    Valtatia_Plus_Steel_Pile = 2
End Enum

Public Enum DPS_VERSION
    VERSION_2 = 2
End Enum

Public Enum DPSVersionSystem
    Valbedex = 1
    LANLADOR = 2
End Enum

Public Enum ENUM_VERSIONID
    IpileOnly2012 = 1
    ValtatiaIntegrated2012 = 2
End Enum

Public Enum enumDPSVersion
    PileSchedule = 1
    RMSAP = 2
End Enum

Public Enum DPSVersions
    ValtatiaPilingSystem_SinglePiles = 1
    CrossPilesOnly = 2
End Enum
