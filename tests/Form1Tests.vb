Public Class Form1Tests

    ' Reaches the form's private state, which only its modal dialogs would otherwise set.
    Private Shared Function Field(ByVal name As String) As FieldInfo
        Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    <Fact>
    Public Sub StartingTheFormConnectsToInventorAndRecordsThatItStartedIt()
        Using form As New Form1()
            Assert.NotNull(Field("_invApp").GetValue(form))
            Assert.True(Field("_started").GetValue(form))
            Assert.Equal("Select image and RUN to create a bore-plate", form.Label1.Text)
        End Using
    End Sub

End Class
