''' <summary>
''' Selects serial, TCP or HID transport; the implicit values are 0, 1 and 2.
''' </summary>
Public Enum CommunicationType
    Serial
    TCP
    HID
End Enum
