/*
 * Waits for a catch-up phase to end, refreshing statistics before and after the wait, and tests
 * whether a named trigger can be read from the global trigger collection.
 */
using System;
using Microsoft.VisualBasic.CompilerServices;

namespace quavinor22
{
    static partial class modCommonDaemons
    {
        private static void CheckFlushBuffer()
        {
            try
            {
                if (_CATCHUP_)
                {
                    UpdateStatistics(false, "", false);

                    // Polls every 25 ms; nothing in the loop clears the flag, so the thread blocks
                    // until other code resets it.
                    while (_CATCHUP_)
                    {
                        System.Threading.Thread.Sleep(25);
                    }

                    UpdateStatistics(false, "", false);
                }

            }
            catch (Exception ex)
            {
                LogMessage(">>> ERROR in CheckFlushBuffer: " + ex.Message, modCommonAll.LogMessageEnum.eError, true);
            }
        }

        private static bool TriggerExists(string triggerName)
        {
            try
            {
                // The Name value goes unused; any exception from the lookup or the late-bound read
                // returns false.
                string t = Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[triggerName], null, "Name", new object[0], null, null, null));

                return (true);
            }
            catch (Exception ex)
            {
                return (false);
            }

        }



    }
}
