using System;
using System.CodeDom.Compiler;
using System.IO;
using System.Linq;
using System.Reflection;
using Microsoft.CodeAnalysis;
using Microsoft.CodeAnalysis.VisualBasic;

namespace runVBscript
{
	/// <summary>
	/// The VB code provider with its compile handed to Microsoft.CodeAnalysis.VisualBasic, as the
	/// framework's provider needs a vbc/vbnc compiler on the machine. Results come back in CodeDom's
	/// form: the errors, and the assembly loaded from memory.
	/// </summary>
	internal sealed class RoslynVBCodeProvider : Microsoft.VisualBasic.VBCodeProvider
	{
		public override CompilerResults CompileAssemblyFromSource(CompilerParameters options, params string[] sources)
		{
			var results = new CompilerResults(options.TempFiles);
			var trees = sources.Select(s => VisualBasicSyntaxTree.ParseText(s));
			// Names without a folder are the framework's assemblies, found beside mscorlib.
			string frameworkDir = Path.GetDirectoryName(typeof(object).Assembly.Location);
			var references = new[] { typeof(object).Assembly.Location }
				.Concat(options.ReferencedAssemblies.Cast<string>().Select(r => Path.IsPathRooted(r) ? r : Path.Combine(frameworkDir, r.Trim())))
				.Distinct()
				.Select(r => MetadataReference.CreateFromFile(r));
			var compilation = VisualBasicCompilation.Create("Script" + Guid.NewGuid().ToString("N"), trees, references,
				new VisualBasicCompilationOptions(OutputKind.DynamicallyLinkedLibrary));
			using (var ms = new MemoryStream())
			{
				var emit = compilation.Emit(ms);
				foreach (var d in emit.Diagnostics.Where(d => d.Severity == DiagnosticSeverity.Error || (d.Severity == DiagnosticSeverity.Warning && d.DefaultSeverity == DiagnosticSeverity.Warning && d.WarningLevel <= options.WarningLevel)))
				{
					var position = d.Location.GetLineSpan().StartLinePosition;
					results.Errors.Add(new CompilerError("", position.Line + 1, position.Character + 1, d.Id, d.GetMessage())
					{ IsWarning = d.Severity != DiagnosticSeverity.Error });
				}
				if (emit.Success) results.CompiledAssembly = Assembly.Load(ms.ToArray());
			}
			return results;
		}
	}

	/// <summary>
	/// The compiler's assemblies lie beside runScript.exe. Started through a path written with
	/// backslashes (StartupPath &amp; "\Tools\runScript.exe"), Mono takes the folder above as the
	/// application base and does not look for them there. Kept apart from the provider, whose
	/// lambdas name the compiler's types; Main hooks it up before any compile.
	/// </summary>
	internal static class CompilerAssemblies
	{
		internal static Assembly Resolve(object sender, ResolveEventArgs e)
		{
			string file = Path.Combine(System.Windows.Forms.Application.StartupPath, new AssemblyName(e.Name).Name + ".dll");
			return File.Exists(file) ? Assembly.LoadFrom(file) : null;
		}
	}
}
