Imports System.Runtime.CompilerServices

' The tests of 003_IxraNix/tests call the program's modules and forms, which are Friend.
<Assembly: InternalsVisibleTo("IxraNix.Tests")>
