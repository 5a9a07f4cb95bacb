/*
 * Waits while a catch-up flag is set, refreshing statistics before and after, and probes whether a
 * named trigger is present in a shared collection. Both methods absorb exceptions through the
 * Visual Basic project-error calls.
 */
using System;
using System.Threading;
using Microsoft.VisualBasic.CompilerServices;

namespace quavinor7;

internal sealed partial class modCommonDaemons
{
    private static void CheckFlushBuffer()
    {
        try
        {
            if (quavinor7.modCommonDaemons._CATCHUP_)
            {
                quavinor7.modCommonDaemons.UpdateStatistics(false, "", false);
                // Polls every 25 ms until the flag is cleared elsewhere, with no timeout.
                while (quavinor7.modCommonDaemons._CATCHUP_)
                {
                    Thread.Sleep(25);
                }

                quavinor7.modCommonDaemons.UpdateStatistics(false, "", false);
            }
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            Exception ex2 = ex;
            quavinor7.modCommonDaemons.LogMessage(">>> ERROR in CheckFlushBuffer: " + ex2.Message, quavinor7.modCommonAll.LogMessageEnum.eError, true);
            ProjectData.ClearProjectError();
        }
    }

    private static bool TriggerExists(string triggerName)
    {
        try
        {
            // The Name value is discarded; the read only serves as a probe, so any exception from
            // the lookup or the late-bound get is turned into false.
            Conversions.ToString(NewLateBinding.LateGet(quavinor7.modCommonAll.gTriggers[triggerName], null, "Name", Array.Empty<object>(), null, null, null));
            return true;
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            ProjectData.ClearProjectError();
            return false;
        }
    }
}
