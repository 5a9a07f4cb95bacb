/*
 * Blocks while _CATCHUP_ is set, refreshing statistics around the wait, and probes for a trigger
 * by reading its Name late-bound.
 */
using System;
using Microsoft.VisualBasic;

namespace dradetro
{
    static partial class modCommonDaemons
    {
        private static void CheckFlushBuffer()
        {
            try
            {
                if (_CATCHUP_)
                {
                    modCommonDaemons.UpdateStatistics(false, "", false);
                    // Polls every 25 ms until other code clears _CATCHUP_; the wait has no time
                    // limit.
                    while (_CATCHUP_) { System.Threading.Thread.Sleep(25); }
                    modCommonDaemons.UpdateStatistics(false, "", false);
                }
            }
            catch (Exception e)
            {
                var ex = e;
                LogMessage(">>> ERROR in CheckFlushBuffer: " + ex.Message, modCommonAll.LogMessageEnum.eError, true);
            }
        }

        private static bool TriggerExists(string triggerName)
        {
            try
            {
                // The Name value is discarded, so the read serves only as a probe.
                Convert.ToString(Interaction.CallByName(modCommonAll.gTriggers[triggerName], "Name", CallType.Get));
                return true;
            }
            catch (Exception)
            {
                // Any exception from the lookup or the Name read counts as the trigger being
                // absent.
                return false;
            }
        }
    }
}
