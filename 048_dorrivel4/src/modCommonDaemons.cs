/*
 * Holds two private helpers: one blocks the caller while the shared _CATCHUP_ flag is set,
 * refreshing statistics before and after the wait, and one tests whether gTriggers yields an
 * object with a readable Name for a given key.
 */
using System;
using System.Data.OleDb;
using System.Management;
using System.Management.Automation;
using System.Management.Automation.Runspaces;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace dorrivel4
{
    internal static partial class modCommonDaemons
    {
        private static void CheckFlushBuffer()
        {
            try
            {
                if (_CATCHUP_)
                {
                     UpdateStatistics(false, "", false);
                     // Polls every 25 ms with no timeout, so this returns only after other code
                     // clears _CATCHUP_.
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
            bool TriggerExists;
            try
            {
                // Any exception from the lookup or the late-bound Name read counts as "not found";
                // the Name value itself is discarded.
                Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[triggerName], null, "Name", new object[] { }, null, null, null));
                TriggerExists = true;
            }
            catch (Exception)
            {
                TriggerExists = false;
            }
            return TriggerExists;
        }
    }
}
