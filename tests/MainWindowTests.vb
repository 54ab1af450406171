Public Class MainWindowTests
    <Fact>
    Sub ListsTheProfilesInProjectsByName()
        Run(Sub()
                Profiles("shop", "http://www.example.com", "blog", "http://www.example.com/blog")
                File.WriteAllText(Path.Combine(Projects, "notes.txt"), "")
                Dim main = MainWindow()
                Assert.Equal({"blog", "shop"}, main.ProfileComboBox.Items.Cast(Of String)().OrderBy(Function(n) n))
            End Sub)
    End Sub
End Class
