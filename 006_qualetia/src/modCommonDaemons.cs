/*
 * Waits for a pending catch-up to finish, refreshing statistics before and after the wait, and
 * tests whether a named trigger exists by probing it; exceptions are logged or swallowed rather
 * than thrown.
 */
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System;

namespace qualetia
{
	[StandardModule]
	static partial class modCommonDaemons
	{
		private static void CheckFlushBuffer()
		{
			try
			{
				if (_CATCHUP_)
				{
					UpdateStatistics(false, "", false);
					// Polls every 25 ms with no timeout, so this blocks until other code clears
					// the flag.
					while (_CATCHUP_)
						System.Threading.Thread.Sleep(25);
					UpdateStatistics(false, "", false);
				}
			}
			catch (Exception tmpLocalException)
			{
				ProjectData.SetProjectError(tmpLocalException);
				Exception ex = tmpLocalException;
				LogMessage(">>> ERROR in CheckFlushBuffer: " + ex.Message, modCommonAll.LogMessageEnum.eError, true);
				ProjectData.ClearProjectError();
			}
		}

		private static bool TriggerExists(string triggerName)
		{
			bool returnValue;
			try
			{
				// The value is discarded; only whether the lookup or the late-bound Name read
				// throws matters.
				Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[triggerName], null, "Name", new object[0], null, null, null));
				returnValue = true;
			}
			catch (Exception tmpLocalException)
			{
				ProjectData.SetProjectError(tmpLocalException);
				Exception ex = tmpLocalException;
				// Any failure, including a missing key, counts as the trigger not existing.
				returnValue = false;
				ProjectData.ClearProjectError();
			}
			return returnValue;
		}
	}
}
