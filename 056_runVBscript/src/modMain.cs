/*
 * Compiles script source stored in the registry into an in-memory assembly and runs it. The first
 * command-line argument selects VB.NET or C#, and the result goes to a COM object reached by late
 * binding. Main creates that object, reads the source, calls CompileVB or CompileCSharp, and then
 * calls RunScript. The static fields carry state between these steps: a successful compile stores
 * the assembly that RunScript invokes, and every step reports problems through LogMessage.
 * Exceptions that reach Main are appended to runScript.err next to the executable and make Main
 * return 1.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.CodeDom.Compiler;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using static Microsoft.VisualBasic.Interaction;
using static Microsoft.VisualBasic.Strings;

namespace runVBscript
{
	internal static class modMain
	{
		/// <summary>
		/// Late-bound COM object whose LogMessage takes a text and a level; this code passes 2 for
		/// errors and 0 for ordinary results.
		/// </summary>
		static object myDaemon;
		/// <summary>
		/// Set only by a compile without errors, so RunScript must not run before a successful
		/// CompileVB or CompileCSharp.
		/// </summary>
		private static Assembly myAssembly = null;
		/// <summary>
		/// Prefix for every error message; Main replaces it with a language-specific label before
		/// compiling.
		/// </summary>
		private static string pluginName = "RunScript";

		[STAThread]
		public static int Main()
		{
			// Return Values:
			// 0 = Successfully completed.
			// 1 = Error.
			int Main;
			Main = 0;
			// Registered before any compiling, so assembly loads the runtime cannot resolve on its
			// own are handed to CompilerAssemblies.Resolve.
			AppDomain.CurrentDomain.AssemblyResolve += CompilerAssemblies.Resolve;

			string compName = "quavinor";
			string companyName = "Obterel AB";

			// Create a reference to the Obterel daemon.
			try
			{
				// The ProgID is a fixed prefix, then the third argument, then ".comAPI". The third
				// argument also names the registry value read below, so one argument ties the
				// script to its COM object.
				myDaemon = CreateObject(compName + My.MyProject.Application.CommandLineArgs[2] + ".comAPI");

			}
			catch (Exception ex)
			{
				// A failure is only written to the file, and execution continues with myDaemon
				// still unset.
				File.AppendAllText(Application.StartupPath + "\\runScript.err", "[" + DateAndTime.Now.ToString() + "] " + $"Error creating reference to daemon#{My.MyProject.Application.CommandLineArgs[2]}, {ex.Message}" + "\r\n");
			}

			try
			{
				if (My.MyProject.Application.CommandLineArgs.Count > 0)
				{
					// The key is opened writable, and the value name is "ScriptData" plus the
					// third argument, e.g. "ScriptData3". If the key is missing, OpenSubKey
					// returns null and the GetValue call throws into the outer catch.
					var scriptOrig = My.MyProject.Computer.Registry.LocalMachine.OpenSubKey("Software\\" + companyName + "\\Tools", true).GetValue("ScriptData" + My.MyProject.Application.CommandLineArgs[2]);
					try
					{
						// Only "-RunVB" and "-RunCSharp" act; any other first argument falls
						// through and Main returns 0.
						switch (My.MyProject.Application.CommandLineArgs[0])
						{
							case "-RunVB":
								{
									// Run VB.NET code.
									pluginName = "RunVBDotNetCode";
									if (scriptOrig != null)
									{
										// A missing or empty script is skipped without logging,
										// and Main still returns 0.
										if (Operators.CompareString(scriptOrig.ToString(), "", false) != 0)
										{
											if (CompileVB(scriptOrig.ToString()))
											{
												var @return = RunScript();
												if (@return != null)
												{
													// A second argument of "1" enables error detection:
													// a result containing "error" in any case is logged
													// at level 2. For example, "1" with "Error: no file"
													// gives 2, while "0" with the same text gives 0.
													if (My.MyProject.Application.CommandLineArgs[1] == "1" & Conversions.ToString(@return).ToUpper().Contains("ERROR"))
													{
														NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { Conversions.ToString(@return), 2 }, null, null, null, true);
													}
													else
													{
														NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { Conversions.ToString(@return), 0 }, null, null, null, true);
													}
												}
											}
										}
									}

									break;
								}
							// Follows the same flow as -RunVB; only the compiler and the label
							// differ.
							case "-RunCSharp":
								{
									pluginName = "RunCSharpDotNetCode";
									if (scriptOrig != null)
									{
										if (Operators.CompareString(scriptOrig.ToString(), "", false) != 0)
										{
											if (CompileCSharp(scriptOrig.ToString()))
											{
												var @return = RunScript();
												if (@return != null)
												{
													if (My.MyProject.Application.CommandLineArgs[1] == "1" & Conversions.ToString(@return).ToUpper().Contains("ERROR"))
													{
														NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { Conversions.ToString(@return), 2 }, null, null, null, true);
													}
													else
													{
														NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { Conversions.ToString(@return), 0 }, null, null, null, true);
													}
												}
											}
										}
									}

									break;
								}

						}
					}
					catch (Exception ex)
					{
						File.AppendAllText(Application.StartupPath + "\\runScript.err", "[" + DateAndTime.Now.ToString() + "] " + My.MyProject.Application.CommandLineArgs[0] + ", " + ex.Message + "\r\n");
						try
						{
							// LogMessage is wrapped in its own empty catch, so a failing COM call
							// cannot stop Main from returning 1.
							NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { ">>> ERROR in " + pluginName + ": " + ex.Message, 2 }, null, null, null, true);
						}
						catch
						{
						}

						Main = 1;
					}
					finally
					{
						// Release client object.
						myAssembly = null;
						// Runs on success and failure alike, dropping the compiled assembly and
						// the COM reference before Main returns.
						myDaemon = null;
					}
				}
			}
			catch (Exception ex)
			{
				// Catches failures outside the inner try, such as reading the registry value.
				File.AppendAllText(Application.StartupPath + "\\runScript.err", "[" + DateAndTime.Now.ToString() + "] " + ex.Message + "\r\n");
				try
				{
					NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { ">>> ERROR in " + pluginName + ": " + ex.Message, 2 }, null, null, null, true);
				}
				catch
				{
				}

				Main = 1;
			}
			return Main;
		}
		/// <summary>
		/// Compiles VB.NET source in memory and returns true, setting myAssembly, only when the
		/// results contain no errors. Otherwise each compiler error is sent to LogMessage at level
		/// 2 with its line, column, number and text, and the method returns false.
		/// </summary>
		private static bool CompileVB(string myCode)
		{
			bool CompileVB;

			try
			{
				using (var myTempProvider = new RoslynVBCodeProvider())
				{
					CompilerParameters myCompilerParameters = new CompilerParameters();
					myCompilerParameters.GenerateInMemory = true;
					myCompilerParameters.TreatWarningsAsErrors = false;
					// With TreatWarningsAsErrors off, level-4 warnings are reported but cannot
					// make HasErrors true.
					myCompilerParameters.WarningLevel = 4;

					// Get referenced assemblies from file run-script.ref stesm från exe-fil
					CompilerResults results;

					// Standard referenced assemblies
					string[] myRefArray = new[] { "System.dll", "Microsoft.VisualBasic.dll" };

					// Look for run-script.ref file
					if (File.Exists(Application.StartupPath + @"\runscript.ref"))
					{
						using (var myRefReader = new StreamReader(Application.StartupPath + @"\runscript.ref", System.Text.Encoding.Default))
						{
							// Only the first line of the file is read, and it replaces the default
							// list instead of adding to it, so that line must also name System.dll
							// if the script needs it. Entries are split on commas without
							// trimming; e.g. "System.dll,System.Xml.dll" gives two references.
							myRefArray = Split(myRefReader.ReadLine(), ",");
						}
					}

					myCompilerParameters.ReferencedAssemblies.AddRange(myRefArray);

					results = myTempProvider.CompileAssemblyFromSource(myCompilerParameters, myCode);

					if (!(results.Errors.HasErrors))
					{
						myAssembly = results.CompiledAssembly;
						CompileVB = true;
					}
					else
					{
						foreach (CompilerError CompErr in results.Errors)
						{
							NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { ">>> ERROR in " + pluginName + "_CompileVB: " + string.Format("Line {0}, Col {1}: Error {2} - {3}", CompErr.Line, CompErr.Column, CompErr.ErrorNumber, CompErr.ErrorText), 2 }, null, null, null, true);
						}

						CompileVB = false;
					}
				}
			}
			catch (Exception ex)
			{
				NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { ">>> ERROR in " + pluginName + "_CompileVB: " + ex.Message, 2 }, null, null, null, true);
				CompileVB = false;
			}
			return CompileVB;
		}


		/// <summary>
		/// Works like CompileVB but uses the C# provider and tags its messages with _CompileCSharp.
		/// </summary>
		private static bool CompileCSharp(string myCode)
		{
			bool CompileCSharp;
			try
			{
				using (var myTempProvider = new Microsoft.CSharp.CSharpCodeProvider())
				{
					CompilerParameters myCompilerParameters = new CompilerParameters();
					myCompilerParameters.GenerateInMemory = true;
					myCompilerParameters.TreatWarningsAsErrors = false;
					myCompilerParameters.WarningLevel = 4;

					// Get referenced assemblies from file run-script.ref stesm från exe-fil
					CompilerResults results;

					// Standard referenced assemblies
					string[] myRefArray = new[] { "System.dll", "Microsoft.VisualBasic.dll" };

					// Look for run-script.ref file
					if (File.Exists(Application.StartupPath + @"\runscript.ref"))
					{
						using (var myRefReader = new StreamReader(Application.StartupPath + @"\runscript.ref", System.Text.Encoding.Default))
						{
							myRefArray = Split(myRefReader.ReadLine(), ",");
						}
					}

					myCompilerParameters.ReferencedAssemblies.AddRange(myRefArray);

					results = myTempProvider.CompileAssemblyFromSource(myCompilerParameters, myCode);

					if (!results.Errors.HasErrors)
					{
						myAssembly = results.CompiledAssembly;
						CompileCSharp = true;
					}
					else
					{
						foreach (CompilerError CompErr in results.Errors)
						{
							NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { ">>> ERROR in " + pluginName + "_CompileCSharp: " + string.Format("Line {0}, Col {1}: Error {2} - {3}", CompErr.Line, CompErr.Column, CompErr.ErrorNumber, CompErr.ErrorText), 2 }, null, null, null, true);
						}
						CompileCSharp = false;
					}
				}
			}
			catch (Exception ex)
			{
				NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { ">>> ERROR in " + pluginName + "_CompileCSharp: " + ex.Message, 2 }, null, null, null, true);
				CompileCSharp = false;
			}
			return CompileCSharp;
		}
		// Execute the script
		private static object RunScript()
		{
			object RunScript;
			try
			{
				// The script needs a type named exactly MainClass, created with its parameterless
				// constructor, and a parameterless method Main whose return value becomes the
				// result. A missing type or method throws, is logged, and yields null, which Main
				// treats as nothing to report.
				RunScript = myAssembly.GetType("MainClass").InvokeMember("Main", BindingFlags.InvokeMethod, null, myAssembly.CreateInstance("MainClass"), null);
			}
			catch (Exception ex)
			{
				NewLateBinding.LateCall(myDaemon, null, "LogMessage", new object[] { ">>> ERROR in " + pluginName + "_RunScript: " + ex.Message, 2 }, null, null, null, true);
				RunScript = null;
			}
			return RunScript;
		}
	}
}
