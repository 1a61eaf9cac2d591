using System.Runtime.InteropServices;

namespace MivoTix.Utilities
{
	/// <summary>
	/// Structure containing information about a token.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack=1)]
	internal struct TOKEN_PRIVILEGES
	{
		public int PrivilegeCount;
		/// <summary>
		/// Only one privilege fits inline, so a PrivilegeCount above one exceeds this struct.
		/// </summary>
		public LUID_AND_ATTRIBUTES Privileges;
	}
}
