// Stand-in for the browser with the Silverlight plug-in: `Navegador <app assembly> [control class]`, then one
// command a line on standard input; the screen is printed at the start and after each command.
using System;

namespace Navegador
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length == 0)
            {
                Console.Error.WriteLine("usage: Navegador <app assembly> [control class]");
                return 2;
            }
            Sesion sesion = null;
            try
            {
                sesion = new Sesion(args[0], args.Length > 1 ? args[1] : null, Environment.GetEnvironmentVariable("NAVEGADOR_SITIO"));
                Console.Write(sesion.Run("show"));
                string line;
                while ((line = Console.ReadLine()) != null)
                {
                    if (line.Trim().Length == 0) continue;
                    Console.WriteLine("> " + line);
                    Console.Write(sesion.Run(line));
                }
                return 0;
            }
            catch (Exception ex)
            {
                Console.Write(sesion?.TakeOutput());
                Console.WriteLine("error: the app stopped: " + ex);
                return 1;
            }
            finally
            {
                sesion?.Dispose();
            }
        }
    }
}
