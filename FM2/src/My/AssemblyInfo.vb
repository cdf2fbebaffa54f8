' The tests (tests/FM2.Tests) drive the forms through their Friend controls and My.Forms.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("FM2.Tests")>
