' The program's tests reach its forms' controls and its Friend start-up class.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("FENRIZACourtWindows.Tests")>
