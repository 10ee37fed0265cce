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
