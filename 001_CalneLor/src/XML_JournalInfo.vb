Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class XML_JournalInfo

    Public Sub New()

    End Sub

#Region "Save-Routines"
    ''' <summary>
    ''' Writes a fixed XML tree, a JIM root holding one Record, one Field and one Value, to
    ''' FileName. It returns True once the save succeeds, or False if saving throws for any reason.
    ''' </summary>
    Public Function SaveXmlFile(ByVal FileName As String) As Boolean

        ' create XML file
        Dim doc As New XDocument
        Dim element As New XElement("JIM", "")
        'with no Namespace
        element.Add(New XAttribute("Version", "1.0"))
        Dim p_record As New XElement("Record")
        'with no Namespace
        p_record.Add(New XAttribute("_1", "Operator"))
        p_record.Add(New XAttribute("_11", "End"))
        p_record.Add(New XAttribute("_25", "Single end"))
        Dim p_field As New XElement("Field")
        'with no Namespace
        p_field.Add(New XAttribute("_1", "Operator"))
        p_field.Add(New XAttribute("_2", "GC"))
        p_field.Add(New XAttribute("_3", "Date/time"))
        p_field.Add(New XAttribute("_4", "Receipt no"))
        p_field.Add(New XAttribute("_5", "Print hold and fire groups"))
        p_field.Add(New XAttribute("_6", "Receipt type"))
        Dim p_value As New XElement("Value")
        'with no Namespace
        p_value.Add(New XAttribute("_1", "GC receipt"))
        ' New XElement(p_value) adds a deep copy, so p_value must be complete before this line.
        ' The same holds for the copies on the lines below, which is why the tree is built from
        ' the innermost element outward.
        p_field.Add(New XElement(p_value))
        p_record.Add(New XElement(p_field))
        element.Add(New XElement(p_record))
        doc.Add(New XElement(element))

        ' create new file
        Try
            ' XDocument.Save creates the file or overwrites an existing one at that path.
            doc.Save(FileName)
            SaveXmlFile = True
        Catch ex As Exception
            SaveXmlFile = False
            Exit Function
        End Try

    End Function

#End Region

End Class
