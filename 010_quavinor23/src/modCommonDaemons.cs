/*
 * Two static helpers. The first blocks the caller while the shared _CATCHUP_ flag is set,
 * refreshing statistics before and after the wait and logging any error instead of throwing it.
 * The second reports whether gTriggers holds an entry under a name, treating any exception from
 * the lookup as "absent".
 */
using System;

namespace quavinor23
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
                    // Polls every 25 ms with no timeout, so it returns only once other code clears
                    // _CATCHUP_.
                    while (_CATCHUP_)
                        System.Threading.Thread.Sleep(25);
                    UpdateStatistics(false, "", false);
                }
            }
            catch (Exception ex)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
                var logEx = ex;
                LogMessage(">>> ERROR in CheckFlushBuffer: " + logEx.Message, modCommonAll.LogMessageEnum.eError, true);
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
        }

        private static bool TriggerExists(string triggerName)
        {
            bool exists;
            try
            {
                var currentTriggers = modCommonAll.gTriggers;
                // The string result is discarded. This line exists only to throw when the lookup
                // or its late-bound "Name" read fails.
                Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(currentTriggers[triggerName], (Type)null, "Name", new object[0], (string[])null, (Type[])null, (bool[])null));
                exists = true;
            }
            catch (Exception ex)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
                var logEx = ex;
                // Any exception, including one from a null entry, yields false without logging.
                exists = false;
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            return exists;
        }
    }
}
