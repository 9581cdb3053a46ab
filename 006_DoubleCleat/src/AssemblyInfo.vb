' Lets the test project reach the form's Friend controls.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
