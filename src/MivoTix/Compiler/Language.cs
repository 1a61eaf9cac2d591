/*
 * An abstract text generator for a target language: a using statement and the opening and closing
 * text of a namespace and a type.
 */
namespace MivoTix.Compiler
{
	public abstract class Language
	{
		public abstract string useStatement(string assemblyName);

		public abstract string beginNamespace(string namespaceName);
		public abstract string endNamespace(string namespaceName);

		public abstract string beginType(string typeName);
		public abstract string endType(string typeName);
	}
}
