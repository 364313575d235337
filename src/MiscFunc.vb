Imports GARBEMEX.DLLModule
Imports GARBEMEX.DBFunctions
