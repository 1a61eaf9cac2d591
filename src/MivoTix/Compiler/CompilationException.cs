/*
 * An exception that carries the errors from a failed compilation and, optionally, the source text
 * that was compiled. Its ToString lists each error on its own line and then appends that source.
 */
using System;
using System.CodeDom.Compiler;
using System.Text;

namespace MivoTix.Compiler
{
	public class CompilationException : Exception
	{
		private CompilerErrorCollection errors;
		public CompilerErrorCollection Errors { get { return errors; } }

		private string source = null;
		public override string ToString()
		{
			StringBuilder fullException = new StringBuilder();

			for (int i = 0; i < errors.Count; i++)
				fullException.AppendFormat("{0}{1}", errors[i].ToString(), Environment.NewLine);
			
			// When no source was given, the output ends after the last error line.
			if (source != null)
				fullException.Append(source);

			return fullException.ToString();
		}

		public CompilationException(CompilerErrorCollection resultErrors) : base()
		{
			// Copies the errors into a new collection, so later changes to the compiler's
			// collection do not affect this exception.
			this.errors = new CompilerErrorCollection(resultErrors);
		}

		public CompilationException(CompilerErrorCollection resultErrors, string resultSource) : base()
		{
			this.errors = new CompilerErrorCollection(resultErrors);

			this.source = resultSource;
		}

	}
}
