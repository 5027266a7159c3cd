/*
 * Runs the pipe bridge from five command-line arguments, disposing it afterward.
 */
namespace DradaTra
{
    using System;
    using System.IO;

    internal class Program
    {
        private static void Main(string[] args)
        {
            try
            {
                using (var communication = new TwainInterface(args[0], args[1], args[2], args[3], args[4]))
                {
                    communication.Start();
                }
            }
            catch (Exception ex)
            {
                // Fewer than five arguments or any failure lands in this file in the working
                // directory.
                File.WriteAllText("PrideDor.error", ex.ToString());
            }
        }
    }
}
