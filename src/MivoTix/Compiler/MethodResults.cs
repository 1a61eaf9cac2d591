/*
 * Pairs a reflected method with its TypeResults. Invoke creates a fresh instance of the type on
 * each call, so no state carries over between invocations.
 */
using System.CodeDom.Compiler;
using System.Reflection;

namespace MivoTix.Compiler
{
	public class MethodResults
	{
		private MethodInfo method;
		private TypeResults typeResults;
		
		/// <summary>
		/// Instantiate gets no arguments here, so the type needs a parameterless constructor even
		/// when the method is static.
		/// </summary>
		public object Invoke(params object[] parameters) { return method.Invoke( typeResults.Instantiate() , parameters); }

		public CompilerErrorCollection Warnings { get { return typeResults.Warnings; } }

		public MethodInfo Method { get { return method; } }

		protected internal MethodResults(MethodInfo methodReference, TypeResults compiledType)
		{
			this.typeResults = compiledType;
			this.method = methodReference;
		}
	}
}
