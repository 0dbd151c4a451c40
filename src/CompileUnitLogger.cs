/*
 * Writes the string nzn builds from a compile unit to both trace and console.
 */
using System;
using System.CodeDom;
using System.Diagnostics;

internal sealed partial class CompileUnitLogger
{
	public static void LogCompileUnit(CodeCompileUnit unit)
	{
		string text = nzn(unit);
		Trace.WriteLine(text);
		Console.WriteLine(text);
	}
}
