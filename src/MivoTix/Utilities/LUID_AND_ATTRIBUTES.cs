using System.Runtime.InteropServices;

namespace MivoTix.Utilities
{
	/// <summary>
	/// Structure containing the combined LUID and attributes for a privilege.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack=1)]
	internal struct LUID_AND_ATTRIBUTES
	{
		/// <summary>
		/// Sequential layout with Pack 1 keeps these fields in this order without padding.
		/// </summary>
		public LUID pLuid;
		public int Attributes;
	}
}
