Imports IxnonorApp.IFilter

Public Class FReaderTests

    <Fact>
    Public Sub IndexingKeepsTextWordsAndGivesFormattedFileNoText()
        ' Both files are written before StartProgram, so the index update at 58 finds them already
        ' in the library.
        RunUI(Sub()
                  AddFile("animals.txt", "zebra giraffe")
                  AddFile("report.doc", "not a real document")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  UpdateIxnonor()
                  ' The total of 2 counts the .doc file as well as the text file, so a file whose
                  ' text cannot be read is still indexed.
                  Assert.StartsWith("Update Index Finished. Total Files: 2", Messages.Last())
                  Assert.Contains("zebra giraffe", Db("select abstract from tIndex where fileName = 'animals.txt'"))
                  Assert.Equal("-", New ClassUpdateIxnonor().getText(-1, IO.Path.Combine(Home, "IxnonorFiles", "report.doc"), 99, 0))
              End Sub)
    End Sub

    <Fact>
    Public Sub MissingFileGivesNoText()
        ' The test expects an empty string for a path that does not exist; Using disposes the
        ' reader either way.
        Using reader As New FReader(IO.Path.Combine(IO.Path.GetTempPath(), "no-such-file.doc"))
            Assert.Equal("", reader.ReadToEnd())
        End Using
    End Sub
End Class
