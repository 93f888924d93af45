''' <summary>
''' Registers an assembly for COM, or unregisters it when the second argument is /unregister.
''' Registration errors print their message and set exit code 1, while unregistration errors are
''' ignored.
''' </summary>
Module Main

    Sub Main()
        Dim oRegSvc As New System.Runtime.InteropServices.RegistrationServices
        Dim bUnregister As Boolean
        Dim ex As Exception

        ' Index 0 is the executable path, so exactly two user arguments are needed before the flag
        ' is read.
        If System.Environment.GetCommandLineArgs.Length = 3 Then
            ' Text comparison ignores case, so /UNREGISTER also matches.
            If StrComp(System.Environment.GetCommandLineArgs()(2), "/unregister", CompareMethod.Text) = 0 Then
                bUnregister = True
            End If
        End If
        If bUnregister = True Then
            Try
                oRegSvc.UnregisterAssembly(Reflection.Assembly.LoadFrom(System.Environment.GetCommandLineArgs()(1)))
            Catch ex
            End Try
        Else
            Try
                ' SetCodeBase records the assembly's file location in the registration, and a
                ' missing path argument also reaches this Catch.
                oRegSvc.RegisterAssembly(Reflection.Assembly.LoadFrom(System.Environment.GetCommandLineArgs()(1)), _
                                  Runtime.InteropServices.AssemblyRegistrationFlags.SetCodeBase)
            Catch ex
                System.Console.Error.WriteLine(ex.Message)
                System.Environment.ExitCode = 1
            End Try
        End If
    End Sub

End Module
