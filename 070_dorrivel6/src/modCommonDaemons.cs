/*
 * Two private helpers that swallow their own exceptions. One blocks the calling thread while
 * _CATCHUP_ is set, refreshing statistics before and after the wait. The other reports whether a
 * named entry in modCommonAll.gTriggers exists.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace dorrivel6
{
    internal sealed partial class modCommonDaemons
    {
        
        private static void CheckFlushBuffer()
        {
            try
            {
                if (_CATCHUP_)
                {
                    UpdateStatistics(false, "", false);
                    // Polls every 25 ms and ends only once _CATCHUP_ reads false, which this
                    // method never changes; there is no timeout.
                    while (_CATCHUP_)
                    {
                        System.Threading.Thread.Sleep(25);
                    }// while
                    UpdateStatistics(false, "", false);
                } // catchup
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception exc = ex;
                LogMessage(">>> ERROR in CheckFlushBuffer: " + exc.Message, modCommonAll.LogMessageEnum.eError, true);
                ProjectData.ClearProjectError();
            }
        } // CheckFlushBuffer
        
        private static bool TriggerExists(string triggerName)
        {
            bool TriggerExistsRet = default;
            try
            {
                // The result is discarded: if the lookup or the late-bound Name read throws, for
                // any reason, the catch below returns false.
                Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[triggerName], null, "Name", new object[] {}, null, null, null));
                TriggerExistsRet = true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception exc = ex;
                TriggerExistsRet = false;
                ProjectData.ClearProjectError();
            }
            return TriggerExistsRet;
        } // TriggerExists
        
    }
}
