using System;
using System.Threading;

namespace ELRIRIX.SimHubHelper
{
	internal static class Program
	{
        [STAThread]
        static void Main(string[] args)
        {
            // -1 is Timeout.Infinite, so the process only ends when killed.
            Thread.Sleep(-1);
        }
    }
}
