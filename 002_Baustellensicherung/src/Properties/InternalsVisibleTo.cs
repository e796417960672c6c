// The tests start the program's parts as Program.Main does, through its internal members.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Baustellensicherung.Tests")]
