Imports TelroZo

Public Class ResourcesTests
    <Fact>
    Public Sub FormsOfTheFirstCommitAreCreatedFromTheirResources()
        ' Each form is built through its parameterless constructor, so one whose designer cannot
        ' load its resources fails here or is left without an icon.
        For Each t As Type In {GetType(Form1), GetType(fDialogueExport), GetType(frmCheckConnections), GetType(fclsChildAddPerson),
                               GetType(fclsChildAddOther), GetType(fclsChildFind), GetType(fclsChildMarriage), GetType(fclsChildOther),
                               GetType(fDialogue3Buttons), GetType(frmOpenFamily), GetType(frmOpenFile), GetType(fAscendants)}
            Using f As Form = CType(Activator.CreateInstance(t), Form)
                Assert.NotNull(f.Icon)
            End Using
        Next
        ' This form's layout also comes from resources: the sex choices in order, the four panels
        ' stacked above Save, and a labelled forename box.
        Using f As New fclsChildAddMarriage
            Assert.Equal("M F U", String.Join(" ", f.ComboBoxSex.Items.Cast(Of String)()))
            Assert.True(f.Panel1.Bottom < f.Panel2.Top AndAlso f.Panel2.Bottom < f.Panel3.Top AndAlso f.Panel3.Bottom < f.Panel4.Top AndAlso f.Panel4.Bottom < f.btnSave.Top)
            Assert.True(f.TextBoxForename.Left > f.Label2.Right AndAlso f.Label2.Text <> "")
        End Using
    End Sub
End Class
