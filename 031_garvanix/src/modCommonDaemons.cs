/*
 * Holds a caller while a catch-up flag is set and checks whether a named trigger can be read from
 * the shared trigger collection.
 */
using System;
using System.Messaging;
using System.Threading;
using System.Web;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using VB = Microsoft.VisualBasic;

namespace garvanix
{
    internal sealed partial class modCommonDaemons
    {

        /// <summary>
        /// While true, CheckFlushBuffer keeps its caller waiting.
        /// </summary>
        static bool _CATCHUP_ = false;
        static void CheckFlushBuffer()
        {
            try
            {
                if (_CATCHUP_ == true)
                {
                    UpdateStatistics(false, "", false);

                    // Polls every 25 ms; nothing here clears the flag, so the loop ends only when
                    // other code does.
                    while (_CATCHUP_ == true)
                        Thread.Sleep(25);

                    UpdateStatistics(false, "", false);

                }

            }
            catch (Exception ex)
            {
                LogMessage(">>> ERROR in CheckFlushBuffer: " + ex.Message, modCommonAll.LogMessageEnum.eError, true);
            }
        }
        static bool TriggerExists(string triggerName)
        {
            try
            {
                // The lookup and late-bound read of Name serve only as a probe; any exception they
                // throw means false.
                Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[triggerName], null, "Name", new object[0], null, null, null));
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
