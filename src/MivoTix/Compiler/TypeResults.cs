/*
 * Wraps a compiled type together with its AssemblyResults, so warnings can still be reached. It
 * hands out MethodResults for lookups by name and creates instances through Activator.
 */
using System;
using System.CodeDom.Compiler;
using System.Reflection;

namespace MivoTix.Compiler
{
	public class TypeResults
	{
		private Type type;
		private AssemblyResults assemblyResults;

		/// <summary>
		/// Type.GetMethod(name) throws AmbiguousMatchException when overloads share the name. Use
		/// the overload that takes parameter types in that case. A missing method is wrapped as
		/// null.
		/// </summary>
		public MethodResults GetMethod(string name) { return new MethodResults(type.GetMethod(name), this); }
		public MethodResults GetMethod(string name, params Type[] paramTypes) { return new MethodResults(type.GetMethod(name, paramTypes), this); }
		public object Instantiate(params object[] parameters) { return Activator.CreateInstance(type, parameters); }

		public CompilerErrorCollection Warnings { get { return assemblyResults.Warnings; } }

		public Type Type { get { return type; } }

		protected internal TypeResults(Type typeReference, AssemblyResults compiledAssembly)
		{
			this.type = typeReference;
			this.assemblyResults = compiledAssembly;
		}
	}
}
