''' <summary>
''' Values start at 1, so 0 matches no member.
''' </summary>
Public Enum EnumKursStatus
    Neu = 1
    Bearbeiten = 2
End Enum
Public Enum EnumTerminStatus
    Neu = 1
    Bearbeiten = 2
End Enum
''' <summary>
''' Values are the autoid rows of T_EVM_STATUS (db/seed.sql).
''' </summary>
Public Enum EnumStatusSchulung
    Nominiert = 1
    KeineZuweisung = 2
    Abgemeldet = 3
    Warteliste = 8
End Enum
