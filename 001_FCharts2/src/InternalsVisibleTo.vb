' The tests reach the program's Friend members (modules such as modSetupFilenames, the forms' Friend
' members) as the program's own code does.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("FCharts2.Tests")>
