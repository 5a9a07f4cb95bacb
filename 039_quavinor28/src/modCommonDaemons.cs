/*
 * Provides two helpers: one blocks the caller while a catch-up flag is set, refreshing statistics
 * before and after the wait, and one tests whether a named trigger can be read.
 */
using System;
using System.Threading;
using static quavinor28.modCommon;
using static quavinor28.modCommonAll;

namespace quavinor28
{

    static class modCommonDaemons
    {
        private static bool _CATCHUP_;

        private static void CheckFlushBuffer()
        {
            try
            {
                if (_CATCHUP_)
                {
                    UpdateStatistics(false, "", false);
                    // Polls every 25 ms, blocking the calling thread until the flag is cleared.
                    while (_CATCHUP_)
                    {
                        Thread.Sleep(25);
                    }

                    UpdateStatistics(false, "", false);
                }
            }
            catch (Exception ex)
            {
                LogMessage(">>> ERROR in CheckFlushBuffer: " + ex.Message, LogMessageEnum.eError, true);
            }
        }

        private static bool TriggerExists(string triggerName)
        {
            try
            {
                // Any exception here, such as a missing key, a null entry or an absent Name
                // member, makes the method return false.
                Convert.ToString(((dynamic)gTriggers[triggerName]).Name);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
