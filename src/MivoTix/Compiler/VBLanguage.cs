/*
 * Builds the Visual Basic forms of the same wrapping pieces: Imports, Namespace and Public Class
 * lines and their End lines. Each piece ends with a newline because VB statements end at line
 * breaks.
 */
using System;

namespace MivoTix.Compiler
{
	public class VBLanguage : Language
	{
		public override string useStatement(string assemblyName) { return "Imports " + assemblyName + Environment.NewLine; }

		public override string beginNamespace(string namespaceName) { return "Namespace " + namespaceName + Environment.NewLine; }
		public override string endNamespace(string namespaceName) { return "End Namespace" + Environment.NewLine; }

		public override string beginType(string typeName) { return "Public Class " + typeName + Environment.NewLine; }
		public override string endType(string typeName) { return "End Class" + Environment.NewLine; }
	}
}
