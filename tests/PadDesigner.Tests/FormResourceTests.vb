' Every dialog's designer reads its own resources and its captions come from the Language resource.
Public Class FormResourceTests
    <Fact>
    Public Sub EveryFormOpensWithItsResourcesAndCaptions()
        Dim main = StartMain()
        Try
            Dim forms = GetType(PadDesigner.frmMain).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso t IsNot GetType(PadDesigner.frmMain)).ToList()
            Assert.True(forms.Count >= 33)
            For Each t In forms
                Using f As Form = Activator.CreateInstance(t)
                    Dim language = t.GetMethod("SetFormLanguage", Type.EmptyTypes)
                    If language IsNot Nothing Then
                        language.Invoke(f, Nothing)
                        Assert.False(String.IsNullOrEmpty(f.Text), t.Name)
                    End If
                End Using
            Next
            ' A message box shows a sentence from the same resource.
            Assert.Equal("The serial number must have 10 characters.", PadDesigner.modGeneral.rm.GetString("String506"))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
