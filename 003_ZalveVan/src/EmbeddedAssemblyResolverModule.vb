' Answers assembly resolve requests by returning an assembly already in the AppDomain or by
' loading one from a manifest resource of the executing assembly. A request is tried by exact full
' name, then by simple name among assemblies without a file location, then as an embedded
' resource.
Imports System.Reflection
Imports System.IO
Imports System.Runtime.CompilerServices

Public Module EmbeddedAssemblyResolverModule
    ''' <summary>
    ''' The dictionary is rebuilt on every read, and grouping by full name keeps only the first of
    ''' any duplicates, so ToDictionary never meets a repeated key.
    ''' </summary>
    Public ReadOnly Property AppDomainAssemblies As Dictionary(Of String, Assembly)
        Get
            Return AppDomain.CurrentDomain.GetAssemblies.
                GroupBy(Function(assembly) assembly.FullName).
                ToDictionary(Function(group) group.Key, Function(group) group.First)
        End Get
    End Property

    Public Function ResolveAppDomainAssemblies(sender As Object, args As ResolveEventArgs) As Assembly
        If AppDomainAssemblies.ContainsKey(args.Name) Then Return AppDomainAssemblies(args.Name)

        Dim PartialSearch As String() = args.Name.Split(",")
        ' Only assemblies with an empty location, such as ones loaded from bytes, are matched
        ' here, and only by simple name.
        Dim LoadedMatch As Assembly = AppDomainAssemblies.Values.FirstOrDefault(
            Function(a) Not a.IsDynamic AndAlso String.IsNullOrEmpty(a.Location) AndAlso
                        a.GetName().Name = PartialSearch.First.Trim())
        If LoadedMatch IsNot Nothing Then Return LoadedMatch
        Dim SearchPattern As String = $"{Assembly.GetExecutingAssembly.FullName.Split(",").First}.{PartialSearch.First}.dll"
        Return LoadEmbeddedAssembly(CurrentAssembly:=Assembly.GetExecutingAssembly,
                              EmbeddedAssemblyName:=SearchPattern)
    End Function

    Public Function LoadEmbeddedAssembly(CurrentAssembly As Assembly, EmbeddedAssemblyName As String) As Assembly
        If AppDomainAssemblies.ContainsKey(EmbeddedAssemblyName) Then Return AppDomainAssemblies(EmbeddedAssemblyName)

        ' Try to load the referenced assembly from an embedded resource
        Using Stream As Stream = CurrentAssembly.GetManifestResourceStream(EmbeddedAssemblyName)
            ' If the assembly is not available as embedded resource, then exit
            If Stream Is Nothing Then Return Nothing

            ' load the assembly from the assembly resource file
            Dim AssemblyData As Byte() = New Byte(Stream.Length - 1) {}
            Stream.Read(AssemblyData, 0, AssemblyData.Length)
            Return Assembly.Load(AssemblyData)

        End Using
    End Function

End Module
