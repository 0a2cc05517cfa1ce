' The tests drive the forms through their Friend controls and members.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
