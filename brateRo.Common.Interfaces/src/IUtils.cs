/*
 * Runs an action under a wait handle chosen by WaitReleaseType, either Log or Settings.
 */
using brateRo.Common.Interfaces.Constants;

namespace brateRo.Common.Interfaces
{
    public interface IUtils
    {
        void ActionWithEventWaitHandle(WaitReleaseType releaseType, System.Action action);
    }
}
