/*
 * Blocks the caller while the shared _CATCHUP_ flag is set, refreshing statistics before and after
 * the wait. It also tests whether gTriggers yields an entry with a readable Name, treating any
 * failure as absent.
 */
using System;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.Common;

namespace talnonex
{
    internal static partial class modCommonDaemons
    {
        private static void CheckFlushBuffer()
        {
            try
            {
                if (_CATCHUP_ == true)
                {
                    modCommonDaemons.UpdateStatistics(false, "", false);
                    // Polls every 25 ms; only another thread clearing _CATCHUP_ ends this wait.
                    while (_CATCHUP_ == true)
                    {
                        System.Threading.Thread.Sleep(25);
                    }
                    modCommonDaemons.UpdateStatistics(false, "", false);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                // The error is logged and swallowed, so the caller carries on as if the wait had
                // finished.
                modCommonDaemons.LogMessage(">>> ERROR in CheckFlushBuffer: " + ex2.Message, modCommonAll.LogMessageEnum.eError, true);
                ProjectData.ClearProjectError();
            }
        }
        private static bool TriggerExists(string triggerName)
        {
            try
            {
                // Any exception from the lookup or the Name read lands in the catch and makes the
                // result false.
                Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[triggerName], null, "Name", new object[0], null, null, null));
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                bool result = false;
                ProjectData.ClearProjectError();
                return result;
            }
        }
    }
}
