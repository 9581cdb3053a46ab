' The tests drive Form1's controls, which the designer declares Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
