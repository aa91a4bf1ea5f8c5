// Stand-in for the host application's launcher: LaunchApplication starts the stand-in
// application and keeps the arguments it was given.
using SolsaRio;

namespace Stubs
{
    public class Launcher : ILogosLauncher
    {
        public Application Application { get; private set; }

        public string Arguments { get; private set; }

        public void LaunchApplication(string CommandLineArguments = "")
        {
            Arguments = CommandLineArguments;
            Application = new Application();
        }
    }
}
