' Declares the updater registry key path and one shared, public Registre object.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports ObvoNex.Serveur


Imports PRIVILIXApp.Declarations
Module Declarations


  Public Const REGISTRE_UPDATER = "SOFTWARE\PRIVILIX-BAT\Updater\"
  Public g_o_Registre As Registre.Registre
End Module
