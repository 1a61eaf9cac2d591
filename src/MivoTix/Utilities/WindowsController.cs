/*
 * Asks Windows to shut down, restart, log off, suspend or hibernate through Win32 calls.
 * ExitWindows first enables SeShutdownPrivilege on this process's token and closes the token
 * again. For the two sleep states it then calls SetSuspendState. For the rest it calls
 * ExitWindowsEx, passing the option's own value as the flags.
 */
using System;
using System.Runtime.InteropServices;

namespace MivoTix.Utilities
{
	/// <summary>
	/// Shuts down, restarts, logs off, suspends or hibernates Windows. Needs the shutdown privilege,
	/// which is enabled for this process first.
	/// </summary>
	public class WindowsController
	{
		/// <summary>
		/// These are Win32 access-right and flag values; EWX_FORCE is ORed into the ExitWindowsEx
		/// flags when force is set.
		/// </summary>
		private const int TOKEN_ADJUST_PRIVILEGES = 0x20, TOKEN_QUERY = 0x8, SE_PRIVILEGE_ENABLED = 0x2, EWX_FORCE = 0x4;
		private const string SE_SHUTDOWN_NAME = "SeShutdownPrivilege";

		[DllImport("advapi32.dll", SetLastError = true)]
		private static extern bool OpenProcessToken(IntPtr processHandle, int desiredAccess, ref IntPtr tokenHandle);
		[DllImport("advapi32.dll", SetLastError = true, CharSet = CharSet.Unicode)]
		private static extern bool LookupPrivilegeValue(string systemName, string name, ref LUID luid);
		[DllImport("advapi32.dll", SetLastError = true)]
		private static extern bool AdjustTokenPrivileges(IntPtr tokenHandle, bool disableAll, ref TOKEN_PRIVILEGES newState, int length, IntPtr previousState, IntPtr returnLength);
		[DllImport("kernel32.dll")]
		private static extern bool CloseHandle(IntPtr handle);
		[DllImport("user32.dll", SetLastError = true)]
		private static extern bool ExitWindowsEx(int flags, int reason);
		[DllImport("powrprof.dll", SetLastError = true)]
		private static extern bool SetSuspendState(bool hibernate, bool forceCritical, bool disableWakeEvent);

		/// <summary>
		/// Suspend and Hibernate go to SetSuspendState, the others to ExitWindowsEx; force closes
		/// programs without asking. Throws PrivilegeException when the privilege cannot be enabled.
		/// </summary>
		public static void ExitWindows(RestartOptions how, bool force)
		{
			EnableShutdownPrivilege();
			// Every option other than these two is cast straight to ExitWindowsEx flags, so its
			// value must be a valid EWX code.
			if (how == RestartOptions.Suspend || how == RestartOptions.Hibernate)
				SetSuspendState(how == RestartOptions.Hibernate, force, false);
			else
				ExitWindowsEx((int)how | (force ? EWX_FORCE : 0), 0);
		}

		private static void EnableShutdownPrivilege()
		{
			IntPtr token = IntPtr.Zero;
			TOKEN_PRIVILEGES privileges = new TOKEN_PRIVILEGES();
			privileges.PrivilegeCount = 1;
			// The structure holds a single entry marked enabled; LookupPrivilegeValue below fills
			// in its LUID.
			privileges.Privileges.Attributes = SE_PRIVILEGE_ENABLED;
			if (!OpenProcessToken(System.Diagnostics.Process.GetCurrentProcess().Handle, TOKEN_ADJUST_PRIVILEGES | TOKEN_QUERY, ref token))
				throw new PrivilegeException(Marshal.GetLastWin32Error().ToString());
			// The finally block closes the token handle whether or not enabling succeeds.
			try
			{
				// A null system name looks up the privilege on the local machine.
				// AdjustTokenPrivileges can return true without assigning the privilege and then
				// sets ERROR_NOT_ALL_ASSIGNED, so the last error is checked as well.
				if (!LookupPrivilegeValue(null, SE_SHUTDOWN_NAME, ref privileges.Privileges.pLuid)
					|| !AdjustTokenPrivileges(token, false, ref privileges, 0, IntPtr.Zero, IntPtr.Zero)
					|| Marshal.GetLastWin32Error() != 0)
					throw new PrivilegeException(Marshal.GetLastWin32Error().ToString());
			}
			finally { CloseHandle(token); }
		}
	}
}
