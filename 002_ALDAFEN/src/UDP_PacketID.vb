''' <summary>
''' Byte-sized UDP packet IDs numbered 1 to 5, so 0 matches no ID.
''' </summary>
Public Enum UDP_PacketID As Byte
    ID_SEARCH = 1
    ID_PUT = 2
    ID_GET = 3
    ID_FIRM = 4
    ID_SETIP = 5
End Enum
