// The Visual Basic "My" objects that modMain reads: the command line (My.Application) and the registry (My.Computer).
namespace runVBscript.My
{
	internal static class MyProject
	{
		internal static readonly Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase Application = new Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase();
		internal static readonly Microsoft.VisualBasic.Devices.ServerComputer Computer = new Microsoft.VisualBasic.Devices.ServerComputer();
	}
}
