using System; using System.Diagnostics;
class P { static void Main() {
  foreach (var p in Process.GetProcesses()) { try { var n = p.ProcessName; } catch (Exception e) { Console.WriteLine(p.Id + " " + e.GetType().Name + ": " + e.Message); } }
  Console.WriteLine("done");
}}
