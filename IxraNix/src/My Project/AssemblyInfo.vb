Imports System.Runtime.CompilerServices

' The tests of IxraNix/tests call the program's modules and forms, which are Friend.
<Assembly: InternalsVisibleTo("IxraNix.Tests")>
