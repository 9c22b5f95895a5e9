''' <summary>
''' Kinds of artist image that ProcessZuneRequest sorts and serves differently.
''' </summary>
Public Enum ZuneImageType : Background : DeviceBackground : Gallery : End Enum
