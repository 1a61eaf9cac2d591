using System;
using System.CodeDom.Compiler;
using System.Reflection;

namespace MivoTix.Compiler
{
	public class Eval
	{
		private const string NamespaceName = "MivoTix.Scripts", TypeName = "Script";

		/// <summary>
		/// Wraps the script's members in a public class of the given language, compiles it in memory
		/// against every assembly the running program has loaded from a file (plus references) and
		/// returns its method. Throws CompilationException when the source does not compile or the
		/// compiler cannot be run.
		/// </summary>
		public static MethodResults CreateVirtualMethod(ICodeCompiler compiler, string source, string methodName, Language language, bool debug, string[] references)
		{
			string code = language.useStatement("System") + language.useStatement("System.Windows.Forms")
				+ language.beginNamespace(NamespaceName) + language.beginType(TypeName)
				+ source + Environment.NewLine
				+ language.endType(TypeName) + language.endNamespace(NamespaceName);

			CompilerParameters parameters = new CompilerParameters();
			parameters.GenerateInMemory = true;
			parameters.IncludeDebugInformation = debug;
			parameters.ReferencedAssemblies.Add(typeof(System.Windows.Forms.Form).Assembly.Location);
			foreach (Assembly assembly in AppDomain.CurrentDomain.GetAssemblies())
				if (!assembly.IsDynamic && assembly.Location.Length > 0 && !parameters.ReferencedAssemblies.Contains(assembly.Location))
					parameters.ReferencedAssemblies.Add(assembly.Location);
			parameters.ReferencedAssemblies.AddRange(references);

			CompilerResults compiled;
			try { compiled = compiler.CompileAssemblyFromSource(parameters, code); }
			catch (SystemException e)
			{
				// The compiler program could not run (Mono's VB provider needs vbnc): reported as an error.
				compiled = new CompilerResults(null);
				compiled.Errors.Add(new CompilerError("", 0, 0, "", e.Message));
			}
			return new AssemblyResults(compiled, code).GetType(NamespaceName + "." + TypeName, true).GetMethod(methodName);
		}
	}
}
