' The test project reaches the program's Friend members (MGeneral, the forms' controls and events).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("QVSData.Tests")>
