/*
 * Two static helpers: one blocks while the shared _CATCHUP_ flag is set, refreshing statistics
 * before and after the wait and logging any error; the other tests whether gTriggers yields an
 * entry whose Name can be read.
 */
using System;
using System.Threading;
using Microsoft.VisualBasic.CompilerServices;
namespace quavinor21
{
	internal sealed partial class modCommonDaemons
	{
		private static void CheckFlushBuffer()
		{
			try
			{
				if (modCommonDaemons._CATCHUP_)
				{
					UpdateStatistics(false, "", false);
					// Polls every 25 ms with no timeout, so the caller waits until something else
					// clears _CATCHUP_.
					while (modCommonDaemons._CATCHUP_)
					{
						Thread.Sleep(25);
					}
					UpdateStatistics(false, "", false);
				}
			}
			catch (Exception caught)
			{
				ProjectData.SetProjectError(caught);
				Exception ex = caught;
				LogMessage(">>> ERROR in CheckFlushBuffer: " + ex.Message, modCommonAll.LogMessageEnum.eError, true);
				ProjectData.ClearProjectError();
			}
		}

		private static bool TriggerExists(string triggerName)
		{
			bool result;
			try
			{
				// The string is discarded; the result depends only on whether the lookup or the
				// late-bound Name read throws.
				Conversions.ToString(NewLateBinding.LateGet(modCommonAll.gTriggers[triggerName], null, "Name", new object[0], null, null, null));
				result = true;
			}
			catch (Exception caught)
			{
				ProjectData.SetProjectError(caught);
				result = false;
				ProjectData.ClearProjectError();
			}
			return result;
		}
	}
}
