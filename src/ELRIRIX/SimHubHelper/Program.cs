using System;
using System.Threading;

namespace ELRIRIX.SimHubHelper
{
	internal static class Program
	{
        [STAThread]
        static void Main(string[] args)
        {
            // The process only ends when killed.
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
