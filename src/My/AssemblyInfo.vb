Imports System.Runtime.CompilerServices

' The C# add-in class (AddIn.dll) and the tests reach the add-in's Friend modules.
<Assembly: InternalsVisibleTo("AddIn")>
<Assembly: InternalsVisibleTo("Tests")>
