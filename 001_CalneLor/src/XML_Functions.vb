' Converts a DataTable to and from a flat XML layout: a root element holds a TableData element,
' and each table row becomes a "row" element whose attributes carry the column values. Grid column
' settings are stored separately, as one element per column. LoadXmlFile fills the class's own
' m_TableData, which TableData exposes, while the save methods take their data as arguments.
' Failures come back as False, an empty list or a default MsgUpdateFileStructure rather than as
' exceptions, except where noted below.
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.IO

Public Class XML_Functions

    ''' <summary>
    ''' Only LoadXmlFile and ClearTableData change this table. Callers read it through TableData
    ''' after a successful load.
    ''' </summary>
    Private m_TableData As New DataTable
    ''' <summary>
    ''' The defaults apply to any instance built in code. LoadColumnProperties overwrites all four
    ''' values from the file's attributes.
    ''' </summary>
    Public Class ColumnProperties
        Public Property Name As String = ""
        Public Property Width As Integer = 100
        Public Property Visible As Boolean = True
        Public Property DisplayIndex As Integer = 0
        Public Property Frozen As Boolean = False
    End Class

#Region "Properties und Methoden"

    Public ReadOnly Property TableData() As DataTable
        Get
            Return m_TableData
        End Get
    End Property

    ''' <summary>
    ''' Schreibt den Inhalt einer Datatable in eine XML Datei
    ''' </summary>
    ''' <param name="FileName">Name der gewünschten XML-Datei</param>
    ''' <param name="Table">Datatable, die in die XML Datei geschrieben werden soll</param>
    ''' <returns>Boolean, ob das abspeichern erfolgreich war</returns>
    Public Function SaveXmlFile(ByVal FileName As String, ByVal Table As DataTable) As Boolean
        Dim xmlDoc As New XDocument
        Dim row As DataRow
        Dim col As DataColumn
        Dim rowCount As Integer = -1           'Grundlage für den Schleifenzähler
        Dim colCount As Integer = -1

        Dim xmlRoot As New XElement("JIM", "")
        xmlRoot.Add(New XAttribute("Version", "1.0"))
        Dim tab As New XElement("TableData", "")
        tab.Add(New XAttribute("TableName", Table.TableName))

        'Zeilen auslesen
        For Each row In Table.Rows
            rowCount = rowCount + 1
            Dim r As New XElement("row")
            'Spalten auslesen 
            For Each col In Table.Columns
                Dim ColName As String
                ' The caption is used, not the column name, because XML attribute names cannot
                ' contain spaces. So "Order Date" is written as Order_Date. LoadXmlFile does not
                ' reverse this, so the reloaded column is named Order_Date.
                ColName = Replace(col.Caption, " ", "_")                            'Probleme direket beim Schreiben vermeiden
                r.Add(New XAttribute(ColName, row.Item(col).ToString))
            Next
            tab.Add(r)                                                              'Jede Zeile eigener Knoten 
        Next
        ' These counts are added after the row elements. LoadXmlFile relies on RowsCount to create
        ' the rows before any values arrive.
        tab.Add(New XAttribute("RowsCount", Table.Rows.Count.ToString))
        tab.Add(New XAttribute("ColsCount", Table.Columns.Count.ToString))
        ' New XElement(tab) adds a deep copy of tab; the same happens with the root on the next
        ' line.
        xmlRoot.Add(New XElement(tab))
        xmlDoc.Add(New XElement(xmlRoot))

        'Fehler abfangen!
        Try
            ' Every exception from Save becomes False, and its details are dropped.
            xmlDoc.Save(FileName)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Schreibt den Inhalt einer XML-Datei in die Datentabelle
    ''' </summary>
    ''' <param name="FileName">Name der gewünschten XML-Datei</param>
    ''' <returns>Boolean, ob das lesen der Datei erfolgreich war</returns>
    Public Function LoadXmlFile(ByVal FileName As String) As Boolean

        Dim rowCount As Integer = -1           'Grundlage für den Schleifenzähler
        Dim colCount As Integer = -1

        Try
            Dim xmlDoc As XDocument = XDocument.Load(FileName)
            ' The loop walks the root's children and only acts on elements named TableData. Each
            ' one clears the table first, so with several, the last one wins.
            For Each a As XElement In xmlDoc.Elements()                             '1. Ebene
                For Each b As XElement In a.Elements()                              '2. Ebene
                    If b.Name.ToString = "TableData" Then
                        rowCount = -1
                        ClearTableData()

                        ' A missing attribute makes .Value throw, which returns False. Val turns
                        ' text without leading digits into 0, which creates no rows.
                        Dim RowsCount As Integer = Val(b.Attribute("RowsCount").Value)
                        Dim ColsCount As Integer = Val(b.Attribute("ColsCount").Value)
                        m_TableData.TableName = b.Attribute("TableName").Value

                        ' Rows are created while the table still has no columns. Columns added
                        ' later extend these existing rows.
                        For i As Integer = 1 To RowsCount
                            TableData.Rows.Add()
                        Next
                        For Each c As XElement In b.Elements                        '3. Und letzte Ebene

                            rowCount = rowCount + 1
                            colCount = -1

                            For Each d As XAttribute In c.Attributes()
                                colCount = colCount + 1
                                ' Columns come only from the first row element's attributes, in
                                ' document order. A later row with more attributes, or more row
                                ' elements than RowsCount, throws an index error, and the method
                                ' returns False.
                                If rowCount = 0 Then
                                    TableData.Columns.Add(d.Name.ToString)           'Spaltenüberschriften
                                End If
                                ' Values are matched by position, not by attribute name. A row
                                ' whose attributes are in a different order puts values under the
                                ' wrong columns.
                                TableData.Rows.Item(rowCount).Item(colCount) = d.Value                                  'Werte in die Tablle speichern
                            Next
                        Next
                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Löscht den Inhalt der Datatable, die in TableData steht
    ''' </summary>
    Private Sub ClearTableData()

        m_TableData.Rows.Clear()
        m_TableData.Columns.Clear()

    End Sub

    ''' <summary>
    ''' Schreibt die Spalteneigenschaften in eine XML Datei
    ''' </summary>
    ''' <param name="FileName">Name der zu erzeugenden XML-Datei</param>
    ''' <param name="Properties">Liste der Spalteneigenschaften, die gespeichert werden sollen</param>
    ''' <returns>Boolean, ob das abspeichern erfolgreich war</returns>
    Public Function SaveColumnProperties(ByVal FileName As String, ByVal Properties As List(Of XML_Functions.ColumnProperties)) As Boolean

        Dim xmlDoc As New XDocument

        Dim xmlRoot As New XElement("JIM", "")
        xmlRoot.Add(New XAttribute("Version", "1.0"))

        Dim tab As New XElement("ColumnProperties", "")

        For Each p As XML_Functions.ColumnProperties In Properties
            Dim Name As String = p.Name
            ' The name is encoded to suit an XML element name. For example, "Net/Gross Sum"
            ' becomes Net__Gross_Sum. A name that is still not a valid XML name throws here,
            ' outside the Try, so the exception reaches the caller.
            Name = Name.Replace(" ", "_")
            Name = Name.Replace("/", "__")
            Dim col As New XElement(Name)
            col.Add(New XAttribute("Width", p.Width.ToString))
            col.Add(New XAttribute("Visible", p.Visible.ToString))
            col.Add(New XAttribute("DisplayIndex", p.DisplayIndex.ToString))
            col.Add(New XAttribute("Frozen", p.Frozen.ToString))
            tab.Add(col)
        Next
        xmlRoot.Add(New XElement(tab))
        xmlDoc.Add(New XElement(xmlRoot))

        'Fehler abfangen!
        Try
            xmlDoc.Save(FileName)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Schreibt den Inhalt einer XML-Datei in die Spalteneigenschaften
    ''' </summary>
    ''' <param name="FileName">Name der gewünschten XML-Datei</param>
    ''' <returns>Liste von ColumnProperties</returns>
    Public Function LoadColumnProperties(ByVal FileName As String) As List(Of XML_Functions.ColumnProperties)

        Dim Properties As New List(Of XML_Functions.ColumnProperties)
        Try
            Dim xmlDoc As XDocument = XDocument.Load(FileName)
            For Each a As XElement In xmlDoc.Elements()                                         '1. Ebene
                For Each b As XElement In a.Elements()                                          '2. Ebene
                        ' Every third-level element is read as a column, whatever its parent is
                        ' called.
                        For Each d As XElement In b.Elements()                                  '3. Ebene

                            Dim p As New ColumnProperties
                            Dim strValues As String

                            Dim str As String = d.Name.ToString
                            ' "__" must be decoded before "_". Otherwise Net__Gross_Sum would turn
                            ' into "Net  Gross Sum" instead of "Net/Gross Sum". An underscore that
                            ' was already in the original name, as in Item_No, comes back as a
                            ' space.
                            str = str.Replace("__", "/")
                            str = str.Replace("_", " ")         'Probleme direket beim Schreiben vermeiden

                            p.Name = str

                            strValues = d.Attribute("Width").Value
                            ' A missing attribute or bad text such as "abc" throws here. The catch
                            ' then drops every entry read so far.
                            p.Width = Convert.ToInt32(strValues)

                            strValues = d.Attribute("Visible").Value
                            p.Visible = Convert.ToBoolean(strValues)

                            strValues = d.Attribute("DisplayIndex").Value
                            p.DisplayIndex = Convert.ToInt32(strValues)

                            strValues = d.Attribute("Frozen").Value
                            p.Frozen = Convert.ToBoolean(strValues)

                            Properties.Add(p)

                        Next
                Next
            Next
            Return Properties
        Catch ex As Exception
            ' The caller cannot tell a failed read from a file that holds no columns.
            Return New List(Of XML_Functions.ColumnProperties)
        End Try

    End Function

    ''' <summary>
    ''' XmlSerializer writes the public members of MsgUpdateFileStructure. A new StreamWriter on an
    ''' existing path overwrites the file.
    ''' </summary>
    Public Function WriteUpdateFile(ByVal fileName As String, ByVal iniFileSettings As MsgUpdateFileStructure) As Boolean

        Try
            Dim serializer = New XmlSerializer(GetType(MsgUpdateFileStructure))
            Dim textWriter = New StreamWriter(fileName)
            serializer.Serialize(textWriter, iniFileSettings)
            textWriter.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function ReadUpdateFile(ByVal fileName As String) As MsgUpdateFileStructure

        ' This instance is returned unchanged when opening or deserializing fails. Callers
        ' therefore get defaults instead of an error.
        Dim iniFileSettings As New MsgUpdateFileStructure
        Try
            Dim deserializer = New XmlSerializer(GetType(MsgUpdateFileStructure))
            Using textReader = New StreamReader(fileName)
                iniFileSettings = CType(deserializer.Deserialize(textReader), MsgUpdateFileStructure)
            End Using
            Return iniFileSettings

        Catch ex As Exception
            Return iniFileSettings
        End Try

    End Function

#End Region


End Class
