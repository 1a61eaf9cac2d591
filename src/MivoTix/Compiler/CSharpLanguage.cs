/*
 * Builds the C# text wrapped around script members before compiling: a using line, a namespace
 * opening and closing, and a public class opening and closing. Each piece ends with a newline so
 * the pieces can be joined directly.
 */
using System;

namespace MivoTix.Compiler
{
	public class CSharpLanguage : Language
	{
		public override string useStatement(string assemblyName) { return "using " + assemblyName + ";" + Environment.NewLine; }

		public override string beginNamespace(string namespaceName) { return "namespace " + namespaceName + " {" + Environment.NewLine; }
		public override string endNamespace(string namespaceName) { return "}" + Environment.NewLine; }

		public override string beginType(string typeName) { return "public class " + typeName + " {" + Environment.NewLine; }
		public override string endType(string typeName) { return "}" + Environment.NewLine; }
	}
}
