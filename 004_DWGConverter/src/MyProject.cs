// Visual Basic's My.MyProject, which C# does not generate: Convertisseur.cs calls My.MyProject.Computer.FileSystem.
namespace DWGConverter.My
{
    internal static class MyProject
    {
        internal static readonly Microsoft.VisualBasic.Devices.Computer Computer = new Microsoft.VisualBasic.Devices.Computer();
    }
}
