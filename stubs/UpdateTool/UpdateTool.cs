// Stand-in for the updater UpdateManager.Launch starts: it records the arguments it was given in UpdateTool.log in the current folder (beside updateTetik.txt).
using System;
using System.IO;

static class UpdateTool
{
	static void Main(string[] args)
	{
		File.WriteAllLines("UpdateTool.log", args);
		Console.WriteLine("UpdateTool: " + string.Join(" | ", args));
	}
}
