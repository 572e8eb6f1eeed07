// Stand-in of the insurer's e-prescription service, started as a program:
//   mono Tamin.exe http://127.0.0.1:5080/
using System;
using System.Threading;

namespace Tamin
{
    public static class Program
    {
        public static void Main(string[] args)
        {
            if (args.Length != 1)
            {
                Console.Error.WriteLine("usage: Tamin.exe http://127.0.0.1:PORT/");
                Environment.Exit(2);
            }
            new Server().Start(args[0]);
            Console.WriteLine("Tamin stand-in listening on " + args[0]);
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
