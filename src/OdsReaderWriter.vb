Namespace OdsReadWrite
    ''' <summary>
    ''' Reads and writes OpenDocument spreadsheets (.ods): a zip file whose content.xml holds the
    ''' sheets. Every cell is read and written as text.
    ''' </summary>
    Public Class OdsReaderWriter
        Private Shared ReadOnly nsOffice As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:office:1.0"
        Private Shared ReadOnly nsTable As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:table:1.0"
        Private Shared ReadOnly nsText As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:text:1.0"

        ''' <summary>
        ''' Returns one String table a sheet, in sheet order, with one row a sheet row from the top.
        ''' Blank rows between filled rows stay, blank rows after the last filled row are dropped.
        ''' With columns = 0 a table is as wide as its widest row's last filled cell, else it has
        ''' exactly that many columns. Rows are left as added, so Delete() removes them at once.
        ''' </summary>
        Public Function ReadOdsFile(path As String, columns As Integer) As DataSet
            Dim myDataSet As New DataSet
            Dim myContent As XDocument
            Using myArchive As New ZipArchive(File.OpenRead(path), ZipArchiveMode.Read)
                Using myStream As Stream = myArchive.GetEntry("content.xml").Open()
                    myContent = XDocument.Load(myStream)
                End Using
            End Using

            For Each mySheet As XElement In myContent.Descendants(nsTable + "table")
                Dim myRows As New List(Of List(Of String))
                Dim myBlankRows As Integer = 0
                Dim myWidth As Integer = columns
                For Each myRowElement As XElement In mySheet.Descendants(nsTable + "table-row")
                    ' Empty cells are only counted until a filled cell follows, so the huge empty
                    ' repeats at the end of a row or a sheet are never expanded.
                    Dim myCells As New List(Of String)
                    Dim myBlankCells As Integer = 0
                    For Each myCellElement As XElement In myRowElement.Elements
                        Dim myText As String = CellText(myCellElement)
                        If myText = "" Then
                            myBlankCells += Repeated(myCellElement, nsTable + "number-columns-repeated")
                        Else
                            myCells.AddRange(Enumerable.Repeat("", myBlankCells))
                            myCells.AddRange(Enumerable.Repeat(myText, Repeated(myCellElement, nsTable + "number-columns-repeated")))
                            myBlankCells = 0
                        End If
                    Next
                    If myCells.Count = 0 Then
                        myBlankRows += Repeated(myRowElement, nsTable + "number-rows-repeated")
                    Else
                        For n As Integer = 1 To myBlankRows
                            myRows.Add(New List(Of String))
                        Next
                        For n As Integer = 1 To Repeated(myRowElement, nsTable + "number-rows-repeated")
                            myRows.Add(myCells)
                        Next
                        myBlankRows = 0
                        If columns = 0 Then myWidth = Math.Max(myWidth, myCells.Count)
                    End If
                Next

                Dim myTable As New DataTable(CStr(mySheet.Attribute(nsTable + "name")))
                For n As Integer = 1 To myWidth
                    myTable.Columns.Add()
                Next
                For Each myCells As List(Of String) In myRows
                    Dim myRow As DataRow = myTable.NewRow
                    For n As Integer = 0 To myWidth - 1
                        myRow(n) = If(n < myCells.Count, myCells(n), "")
                    Next
                    myTable.Rows.Add(myRow)
                Next
                myDataSet.Tables.Add(myTable)
            Next
            Return myDataSet
        End Function

        ''' <summary>
        ''' Replaces the rows of the first sheet of the .ods file at path with the rows of the table,
        ''' every value as a text cell. The rest of the file stays as it is.
        ''' </summary>
        Public Sub WriteODSstatistics(table As DataTable, path As String)
            Using myArchive As New ZipArchive(New FileStream(path, FileMode.Open, FileAccess.ReadWrite), ZipArchiveMode.Update)
                Dim myEntry As ZipArchiveEntry = myArchive.GetEntry("content.xml")
                Dim myContent As XDocument
                Using myStream As Stream = myEntry.Open()
                    myContent = XDocument.Load(myStream)
                End Using

                Dim mySheet As XElement = myContent.Descendants(nsTable + "table").First
                Dim myOldRows As List(Of XElement) = mySheet.Elements.Where(Function(x) x.DescendantsAndSelf(nsTable + "table-row").Any).ToList
                Dim myNewRows = table.Rows.Cast(Of DataRow).Select(Function(r) New XElement(nsTable + "table-row",
                    r.ItemArray.Select(Function(v) New XElement(nsTable + "table-cell", New XAttribute(nsOffice + "value-type", "string"), New XElement(nsText + "p", v.ToString)))))
                If myOldRows.Count > 0 Then myOldRows(0).AddBeforeSelf(myNewRows) Else mySheet.Add(myNewRows)
                myOldRows.ForEach(Sub(x) x.Remove())

                myEntry.Delete()
                Using myStream As Stream = myArchive.CreateEntry("content.xml").Open()
                    myContent.Save(myStream)
                End Using
            End Using
        End Sub

        ' A cell's paragraphs, one a line.
        Private Function CellText(myCell As XElement) As String
            Return String.Join(vbLf, myCell.Elements(nsText + "p").Select(Function(p) ParagraphText(p)))
        End Function

        ' The text of a paragraph and its spans. text:s stands for text:c spaces.
        Private Function ParagraphText(myElement As XElement) As String
            Dim myText As String = ""
            For Each myNode As XNode In myElement.Nodes
                If TypeOf myNode Is XText Then
                    myText &= DirectCast(myNode, XText).Value
                ElseIf TypeOf myNode Is XElement AndAlso DirectCast(myNode, XElement).Name = nsText + "s" Then
                    myText &= Space(Repeated(DirectCast(myNode, XElement), nsText + "c"))
                ElseIf TypeOf myNode Is XElement Then
                    myText &= ParagraphText(DirectCast(myNode, XElement))
                End If
            Next
            Return myText
        End Function

        ' The count that a repeat attribute gives, 1 when it is missing.
        Private Function Repeated(myElement As XElement, myAttribute As XName) As Integer
            Return If(myElement.Attribute(myAttribute) Is Nothing, 1, CInt(myElement.Attribute(myAttribute).Value))
        End Function
    End Class
End Namespace
