' The tests key citations into the grid's fields, which the designer declares Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("FENRIZACourtCivilTraffic.Tests")>
