/*
 * Shared global state: a registry helper reference, the token file extension, and one file-system
 * scripting object created when the class is initialized.
 */
using Microsoft.VisualBasic;
using System.Diagnostics.CodeAnalysis;

namespace ObvoNex
{
    internal static class Declarations
    {

        // Global shared variables

        public static Registre.Registre g_o_Registre;
        public const string EXTENSION_JETON = ".ejp";

        public static Scripting.FileSystemObject fso = new Scripting.FileSystemObject() as Scripting.FileSystemObject;
    }
}
