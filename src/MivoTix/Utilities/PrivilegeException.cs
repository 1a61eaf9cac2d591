using System;

namespace MivoTix.Utilities
{
	/// <summary>
	/// Exception used when a NT security privilege is erroneous.
	/// </summary>
	public class PrivilegeException: Exception
	{
		public PrivilegeException()
		{
		}

		/// <summary>
		/// The message goes to the base Exception and is returned by its Message property.
		/// </summary>
		public PrivilegeException(string message): base(message)
		{
		}
	}
}
