''' <summary>
''' The lock models of the second family, by the numbers modConstants.DeviceModels gives them (6, 7
''' and 8). IsXPRDevice tells these apart from the first family's models.
''' </summary>
Friend Enum DeviceModelsEnum As Byte
    AELSStandardReader = 6
    K50N = 7
    StandardReader = 8
End Enum
