' Two release kinds, Log and Settings, passed to IUtils.ActionWithEventWaitHandle.
Namespace Utils
Public Enum WaitReleaseType
    Log
    Settings
End Enum
End Namespace
