using System.Runtime.InteropServices;

namespace MivoTix.Utilities
{
	/// <summary>
	/// LUID - Locally Unique IDentifier. 64-bit value guarantees uniqueness
	/// on the local machine.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack=1)]
	internal struct LUID
	{
		/// <summary>
		/// Low portion of the LUID.
		/// </summary>
		public int LowPart;
		/// <summary>
		/// High portion of the LUID.
		/// </summary>
		public int HighPart;
	}
}
