/*
 * Wraps the result of a CodeDom compilation. If the compiler reported any errors, construction
 * throws a CompilationException, so an existing instance always holds an assembly. The error
 * collection it keeps then holds only warnings. GetType starts the chain from assembly to type to
 * method.
 */
using System.CodeDom.Compiler;
using System.Reflection;

namespace MivoTix.Compiler
{
	public class AssemblyResults
	{
		private Assembly assembly;
		private CompilerErrorCollection warnings;

		/// <summary>
		/// If throwOnError is false and the type is missing, the TypeResults that comes back wraps
		/// a null type.
		/// </summary>
		public TypeResults GetType(string typeName, bool throwOnError) { return new TypeResults(assembly.GetType(typeName, throwOnError), this); }

		public Assembly Assembly { get { return assembly; } }
		public CompilerErrorCollection Warnings { get { return warnings; } }

		protected internal AssemblyResults(CompilerResults fullResults)
		{
			if (fullResults.Errors.HasErrors)
				throw new CompilationException(fullResults.Errors);

			this.assembly = fullResults.CompiledAssembly;
			this.warnings = fullResults.Errors;
		}

		/// <summary>
		/// Same as the constructor above, but the source text travels with the exception so it can
		/// be shown next to the errors.
		/// </summary>
		protected internal AssemblyResults(CompilerResults fullResults, string resultSource)
		{
			if (fullResults.Errors.HasErrors)
				throw new CompilationException(fullResults.Errors, resultSource);

			this.assembly = fullResults.CompiledAssembly;
			this.warnings = fullResults.Errors;
		}

	}
}
