''' <summary>
''' The test assembly's own start, for a test that needs the program's start folder: under the test
''' host, Application.StartupPath is the host's folder, which holds no Image/ErrorImage.jpg.
''' </summary>
Module Program

    Sub Main()
        Console.WriteLine(RegistryJobsTests.EmptyFields())
    End Sub

End Module
