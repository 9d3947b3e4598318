' Build-time step of the SQL Server stand-in. Makes System.Data.SQLite.Linq 1.0.115.5 (the EF4 provider
' services) run against System.Data.SQLite 2.0.4, and takes from EntityFramework 6 the schema files that
' Mono's System.Data.Entity lacks. Arguments: linqIn linqOut sqliteDll efDll resourceDir
Imports Mono.Cecil
Imports Mono.Cecil.Cil

Module Patch
    Sub Main(args As String())
        Dim linq = ModuleDefinition.ReadModule(args(0))
        linq.AssemblyReferences.First(Function(r) r.Name = "System.Data.SQLite").Version =
            AssemblyDefinition.ReadAssembly(args(2)).Name.Version
        For Each m In linq.GetTypes().SelectMany(Function(t) t.Methods).Where(Function(x) x.HasBody)
            For Each ins In m.Body.Instructions.ToList()
                Dim s = TryCast(ins.Operand, String), mr = TryCast(ins.Operand, MethodReference)
                If s IsNot Nothing AndAlso s.Contains("last_rows_affected()") Then
                    ins.Operand = s.Replace("last_rows_affected()", "changes()")
                ElseIf mr IsNot Nothing AndAlso mr.Name = "ParseConnectionString" AndAlso mr.Parameters.Count = 3 Then
                    ' 2.0.4 has it with a fourth flag (strict): pass False.
                    mr.Parameters.Add(New ParameterDefinition(linq.TypeSystem.Boolean))
                    m.Body.GetILProcessor().InsertBefore(ins, Instruction.Create(OpCodes.Ldc_I4_0))
                End If
            Next
        Next
        IO.Directory.CreateDirectory(args(4))
        linq.Write(args(1))
        For Each r In ModuleDefinition.ReadModule(args(3)).Resources.OfType(Of EmbeddedResource)()
            If r.Name.StartsWith("System.Data.Resources.") Then IO.File.WriteAllBytes(IO.Path.Combine(args(4), r.Name), r.GetResourceData())
        Next
    End Sub
End Module
