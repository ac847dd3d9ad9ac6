''' <summary>
''' Upload destinations: YouTube is 0 and Server is 1, so an unassigned UploadType means YouTube.
''' </summary>
Public Enum UploadType
    YouTube
    Server
End Enum
