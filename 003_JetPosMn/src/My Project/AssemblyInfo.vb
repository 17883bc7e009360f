' The program's assembly attributes: its test project may reach the Friend modules, forms and settings.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("JetPosMn.Tests")>
