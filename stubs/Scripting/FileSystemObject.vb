' Stand-in for Scripting.FileSystemObject (COM, scrrun.dll). 003 only creates one (Declarations.fso) and
' calls none of its members, so creating it does nothing.
Namespace Scripting

    Public Class FileSystemObject
    End Class

End Namespace
