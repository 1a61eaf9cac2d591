using System.CodeDom.Compiler;
using Microsoft.CSharp;
using MivoTix.Compiler;
using Xunit;

namespace MivoTix.Tests
{
	public class EvalTests
	{
		static MethodResults Compile(string source)
		{
			ICodeCompiler compiler = new CSharpCodeProvider().CreateCompiler();
			return Eval.CreateVirtualMethod(compiler, source, "StartScript", new CSharpLanguage(), false, new string[] { });
		}

		[Fact]
		public void CompilesAndInvokesACSharpStartScript()
		{
			// MessageBox and MivoTix are used with no using lines of the script's own.
			var method = Compile("//[C#]\npublic string StartScript(string name, int count) {\n"
				+ " return name + count * 2 + typeof(MessageBox).Name + new MivoTix.Network.XmlProtocol().GetXmlProtcolType(\"<a Type='7'/>\");\n}");
			Assert.Equal("x42MessageBox7", method.Invoke("x", 21));
		}

		[Fact]
		public void SyntaxErrorThrowsCompilationException()
		{
			var e = Assert.Throws<CompilationException>(() => Compile("//[C#]\npublic string StartScript( {"));
			Assert.True(e.Errors.HasErrors);
		}
	}
}
