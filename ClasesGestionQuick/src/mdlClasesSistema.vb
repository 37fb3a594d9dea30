' Declares the shared connection variable that clsUtilidades.getStringConection assigns.
Imports ClasesConexionGestionQuick

Module mdlClasesSistema

    Public conPostgreSQL As clsConectarPostgreSQL

End Module
