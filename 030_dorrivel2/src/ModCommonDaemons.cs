using System;
using System.Threading;
using Microsoft.VisualBasic.CompilerServices;
namespace dorrivel2
{
    static partial class modCommonDaemons
    {
        /// <summary>
        /// While set, messages are buffered; cleared elsewhere once the buffer is flushed.
        /// </summary>
        private static bool _CATCHUP_;


        private static void CheckFlushBuffer()
        {
            try
            {
                if (_CATCHUP_)
                {     //make sure the UI is up to date before flushing the buffer, this can take some time!
                    UpdateStatistics(false, "", false);
                    // Busy-waits in 25 ms steps until another thread clears the flag; there is no
                    // timeout, so this call blocks for as long as the flag stays set.
                    while (_CATCHUP_) { Thread.Sleep(25); }
                    UpdateStatistics(false, "", false);        //we catchup again since we may be missing some messages in between updates and after the buffer is flushed.
                }
            }
            catch (Exception e)
            {
                Exception ex = e;
                LogMessage(">>> ERROR in CheckFlushBuffer: " + ex.Message, modCommonAll.LogMessageEnum.eError, true);
            }
        }

        private static bool TriggerExists(string triggerName)
        {
            bool functionReturnValue = false;
            try
            {
                // Any failure, such as a missing name or a null entry without "Name", lands in the
                // catch and is reported as "not configured".
                String s = Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[triggerName], null, "Name", new object[0], null, null, null)); //we want to load the trigger object into memory
                functionReturnValue = true;
            }
            catch (Exception e)
            {
                Exception ex = e;
                functionReturnValue = false;
            }
            return functionReturnValue;
        }
    }
}
