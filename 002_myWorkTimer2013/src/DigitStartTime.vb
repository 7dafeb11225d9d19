''' <summary>
''' Start time source, the index of MainConfig's start-time list (ComboBoxWTStartTime).
''' </summary>
Public Enum DigitStartTime
    SystemBoot = 0
    UserLogin = 1
    AppStart = 2
    Now = 3
    Manual = 4
End Enum
