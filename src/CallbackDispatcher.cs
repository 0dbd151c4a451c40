/*
 * Runs a caller-supplied callback through vo.gkg, either inline when polling or on a thread-pool
 * thread otherwise. Each handle that vo.gkg reports goes to the callback along with the stored
 * lparam, and a true result starts one nested vo.gkg pass for that handle. Every method logs
 * exceptions to Trace.
 */
using System;
using System.Diagnostics;
using System.Threading;

internal sealed class CallbackDispatcher
{
	/// <param name="callback">bool callback(hWnd, lParam)</param>
	public static void Dispatch(Func<IntPtr, object, bool> callback, object lparam, bool polling)
	{
		try
		{
			var obj = new CallbackDispatcher
			{
				callback = callback,
				lparam = lparam,
				polling = polling
			};
			// When polling, enumeration finishes before Dispatch returns; otherwise Dispatch
			// returns as soon as the work is queued.
			if (polling)
				obj.EnumChildWindows(null);
			else
				ThreadPool.QueueUserWorkItem(obj.EnumChildWindows);
		}
		catch (Exception ex)
		{
			Trace.WriteLine(ex);
		}
	}

	private void EnumChildWindows(object obj)
	{
		try
		{
			var obj2 = new object();
			vo.gkg(new vo.abi(EnumWindowCallback), ref obj2);
		}
		catch (Exception ex)
		{
			Trace.WriteLine(ex);
		}
	}

	private bool EnumWindowCallback(IntPtr hWnd, ref object lp)
	{
		try
		{
			return EnumWindowCallback(hWnd, ref lp, true);
		}
		catch (Exception ex)
		{
			Trace.WriteLine(ex);
			return true;
		}
	}

	private bool EnumWindowCallback(IntPtr hWnd, ref object lp, bool recursive)
	{
		try
		{
			var flag = callback(hWnd, lparam);
			if (!flag)
				return false;
			// EnumWindowCallback2 passes false here, so nesting stops after one level.
			if (recursive)
				vo.gkg(hWnd, new vo.abi(EnumWindowCallback2), ref lp);

			return true;
		}
		catch (Exception ex)
		{
			Trace.WriteLine(ex);
			return true;
		}
	}

	private bool EnumWindowCallback2(IntPtr hWnd, ref object lp)
	{
		try
		{
			return EnumWindowCallback(hWnd, ref lp, false);
		}
		catch (Exception ex)
		{
			Trace.WriteLine(ex);
			return true;
		}
	}

	private Func<IntPtr, object, bool> callback;

	private object lparam;

	private bool polling;
}
