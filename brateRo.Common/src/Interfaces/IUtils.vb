' Runs an action around an EventWaitHandle, with a WaitReleaseType passed alongside.
Imports System.Threading
Imports brateRo.Common.Utils

Namespace Interfaces
Public Interface IUtils
    Sub ActionWithEventWaitHandle(releaseType As WaitReleaseType, eventWaitHandle As EventWaitHandle, action As Action)
End Interface
End Namespace
