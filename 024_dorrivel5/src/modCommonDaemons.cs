/*
 * Two helper routines for the daemon module: one blocks its caller while the shared _CATCHUP_ flag
 * is set, refreshing statistics before and after the wait, and one tests whether a name resolves
 * to an entry in the global trigger collection. Both catch every exception instead of passing it
 * up.
 */
using System;
using System.CodeDom.Compiler;
using System.Runtime.Versioning;
using System.Threading;
using System.Windows.Forms;
using dorrivel5.My;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.Devices;
using nsoftware.SecureBlackbox;
using Oracle.DataAccess.Client;
using QueryADataset;

namespace dorrivel5
{
    internal sealed partial class modCommonDaemons
    {
        private static void CheckFlushBuffer()
        {
            try
            {
                if (modCommonDaemons._CATCHUP_)
                {
                    modCommonDaemons.UpdateStatistics(false, "", false);
                    // Polls every 25 ms, and the loop ends only once _CATCHUP_ turns false, so the
                    // caller stays blocked until the flag is cleared.
                    while (modCommonDaemons._CATCHUP_)
                        Thread.Sleep(25);
                    modCommonDaemons.UpdateStatistics(false, "", false);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception exception = ex;
                modCommonDaemons.LogMessage(">>> ERROR in CheckFlushBuffer: " + exception.Message, modCommonAll.LogMessageEnum.eError, true);
                ProjectData.ClearProjectError();
            }
        }

        private static bool TriggerExists(string triggerName)
        {
            try
            {
                // The Name value is thrown away; the read only serves to raise an exception when
                // the key is absent or its entry has no readable Name, which the catch turns into
                // false.
                Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[(object) triggerName], (Type) null, "Name", new object[0], (string[]) null, (Type[]) null, (bool[]) null));
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception exception = ex;
                bool flag = false;
                ProjectData.ClearProjectError();
                return flag;
            }
        }
    }
}
