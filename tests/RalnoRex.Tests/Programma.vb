Imports System.Reflection

''' <summary>
''' The program's modules are Friend: the tests reach their members by name, as the program
''' itself calls them.
''' </summary>
Friend Module Programma
    Private ReadOnly Assembly As Assembly = GetType(RalnoRex.clsSqlDB).Assembly
    Private Const Membri As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static

    Function Chiama(sModulo As String, sNome As String, ParamArray args() As Object) As Object
        Dim oTipo As Type = Assembly.GetType("RalnoRex." & sModulo, True)
        Return oTipo.GetMethods(Membri).First(Function(m) m.Name = sNome AndAlso m.GetParameters.Length = args.Length).Invoke(Nothing, args)
    End Function

    Function Leggi(sNome As String) As Object
        Return Assembly.GetType("RalnoRex.mdlGenerale", True).GetField(sNome, Membri).GetValue(Nothing)
    End Function

    Sub Imposta(sNome As String, oValore As Object)
        Assembly.GetType("RalnoRex.mdlGenerale", True).GetField(sNome, Membri).SetValue(Nothing, oValore)
    End Sub

    ''' <summary>The root of the repository, found upwards from the test assembly.</summary>
    Function Radice() As String
        Dim sDir As String = IO.Path.GetDirectoryName(GetType(Programma).Assembly.Location)
        Do Until IO.File.Exists(IO.Path.Combine(sDir, "Enterprise.sln"))
            sDir = IO.Path.GetDirectoryName(sDir.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        Return sDir
    End Function
End Module
