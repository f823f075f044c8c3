' The speech test's own tests drive its forms (Friend classes) as the program joins them.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SpchTest.Tests")>
