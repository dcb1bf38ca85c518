' Stand-in for the spreadsheet control library (written from this repository's callers): the
' stand-in's own XML for sheets and objects. Each object is an element whose class attribute names
' its class (with an assembly attribute for a class outside this assembly and mscorlib); a value
' that converts to text is that text, an image PNG in base64, a list holds Item elements, a
' dictionary Entry elements with Key and Value, a serializable framework object (number or date
' formats, calendars) its binary form in base64, and any other object one element per field that is set.
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Xml

Namespace FarPoint.Win.Spread
    Friend NotInheritable Class SpreadXml
        Private Const AllFields As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly

        Public Shared Sub WriteClass(ByVal w As XmlWriter, ByVal t As Type)
            w.WriteAttributeString("class", t.FullName)
            If t.Assembly IsNot GetType(SpreadXml).Assembly AndAlso t.Assembly IsNot GetType(Object).Assembly Then w.WriteAttributeString("assembly", t.Assembly.FullName)
        End Sub
        ''' <summary>The class an element names.</summary>
        Public Shared Function ClassOf(ByVal e As XmlElement) As Type
            Dim name As String = e.GetAttribute("class")
            If e.HasAttribute("assembly") Then Return Type.GetType(name & ", " & e.GetAttribute("assembly"), True)
            Return If(GetType(SpreadXml).Assembly.GetType(name), Type.GetType(name, True))
        End Function

        ''' <summary>Whether values of the type are written as text.</summary>
        Private Shared Function IsText(ByVal t As Type) As Boolean
            Return t Is GetType(String) OrElse t Is GetType(Date) OrElse TypeDescriptor.GetConverter(t).CanConvertFrom(GetType(String))
        End Function
        ''' <summary>Whether a value is written field by field (not text, image, list, dictionary or serializable).</summary>
        Private Shared Function IsRecord(ByVal t As Type) As Boolean
            Return Not IsText(t) AndAlso Not GetType(Image).IsAssignableFrom(t) AndAlso Not GetType(IEnumerable).IsAssignableFrom(t) AndAlso Not t.IsSerializable
        End Function
        Private Shared Function Skipped(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is [Delegate] OrElse TypeOf v Is IComponent
        End Function
        Private Shared Iterator Function FieldsOf(ByVal t As Type) As IEnumerable(Of FieldInfo)
            Do While t IsNot Nothing AndAlso t IsNot GetType(Object)
                For Each f As FieldInfo In t.GetFields(AllFields)
                    Yield f
                Next
                t = t.BaseType
            Loop
        End Function
        Private Shared Function FieldOf(ByVal t As Type, ByVal name As String) As FieldInfo
            For Each f As FieldInfo In FieldsOf(t)
                If f.Name = name Then Return f
            Next
            Return Nothing
        End Function

        Public Shared Sub WriteValue(ByVal w As XmlWriter, ByVal name As String, ByVal v As Object)
            w.WriteStartElement(XmlConvert.EncodeLocalName(name))
            If v Is Nothing Then
                w.WriteAttributeString("null", "True")
            ElseIf TypeOf v Is String Then
                w.WriteString(CStr(v))
            Else
                Dim t As Type = v.GetType()
                WriteClass(w, t)
                If TypeOf v Is Date Then
                    w.WriteString(CDate(v).ToString("o"))
                ElseIf TypeOf v Is Double OrElse TypeOf v Is Single Then
                    w.WriteString(CType(v, IFormattable).ToString("R", Globalization.CultureInfo.InvariantCulture))
                ElseIf IsText(t) Then
                    w.WriteString(TypeDescriptor.GetConverter(t).ConvertToInvariantString(v))
                ElseIf TypeOf v Is Image Then
                    Using ms As New MemoryStream()
                        CType(v, Image).Save(ms, Imaging.ImageFormat.Png)
                        w.WriteString(Convert.ToBase64String(ms.ToArray()))
                    End Using
                ElseIf TypeOf v Is IDictionary Then
                    For Each kv As DictionaryEntry In CType(v, IDictionary)
                        w.WriteStartElement("Entry")
                        WriteValue(w, "Key", kv.Key)
                        WriteValue(w, "Value", kv.Value)
                        w.WriteEndElement()
                    Next
                ElseIf TypeOf v Is IEnumerable Then
                    For Each item As Object In CType(v, IEnumerable)
                        WriteValue(w, "Item", item)
                    Next
                ElseIf t.IsSerializable Then
                    Using ms As New MemoryStream()
                        Dim f As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                        f.Serialize(ms, v)
                        w.WriteString(Convert.ToBase64String(ms.ToArray()))
                    End Using
                Else
                    WriteFields(w, v, Nothing)
                End If
            End If
            w.WriteEndElement()
        End Sub
        ''' <summary>Writes the named fields of an object (all when names is Nothing) that hold a value.</summary>
        Public Shared Sub WriteFields(ByVal w As XmlWriter, ByVal obj As Object, ByVal names As String())
            For Each f As FieldInfo In FieldsOf(obj.GetType())
                If names IsNot Nothing AndAlso Array.IndexOf(names, f.Name) < 0 Then Continue For
                Dim v As Object = f.GetValue(obj)
                If Not Skipped(v) Then WriteValue(w, f.Name, v)
            Next
        End Sub

        Public Shared Function ReadValue(ByVal e As XmlElement) As Object
            If e.HasAttribute("null") Then Return Nothing
            If Not e.HasAttribute("class") Then Return e.InnerText
            Dim t As Type = ClassOf(e)
            If t Is GetType(Date) Then Return Date.Parse(e.InnerText, Nothing, Globalization.DateTimeStyles.RoundtripKind)
            If IsText(t) Then Return TypeDescriptor.GetConverter(t).ConvertFromInvariantString(e.InnerText)
            If GetType(Image).IsAssignableFrom(t) Then Return Image.FromStream(New MemoryStream(Convert.FromBase64String(e.InnerText)))
            Dim items As New List(Of XmlElement)
            For Each n As XmlNode In e.ChildNodes
                If TypeOf n Is XmlElement Then items.Add(CType(n, XmlElement))
            Next
            If t.IsArray Then
                Dim a As Array = Array.CreateInstance(t.GetElementType(), items.Count)
                For i As Integer = 0 To items.Count - 1
                    a.SetValue(ReadValue(items(i)), i)
                Next
                Return a
            End If
            If GetType(IDictionary).IsAssignableFrom(t) Then
                Dim d As IDictionary = CType(Activator.CreateInstance(t), IDictionary)
                For Each item As XmlElement In items
                    d.Add(ReadValue(item("Key")), ReadValue(item("Value")))
                Next
                Return d
            End If
            If GetType(IList).IsAssignableFrom(t) Then
                Dim l As IList = CType(Activator.CreateInstance(t), IList)
                For Each item As XmlElement In items
                    l.Add(ReadValue(item))
                Next
                Return l
            End If
            If t.IsSerializable Then Return New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(New MemoryStream(Convert.FromBase64String(e.InnerText)))
            Dim obj As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(t)
            ReadFields(obj, e)
            Return obj
        End Function
        ''' <summary>Sets each field the element holds; an object already in a field takes the element's fields in place.</summary>
        Public Shared Sub ReadFields(ByVal obj As Object, ByVal e As XmlElement)
            For Each n As XmlNode In e.ChildNodes
                If Not TypeOf n Is XmlElement Then Continue For
                Dim child As XmlElement = CType(n, XmlElement)
                Dim f As FieldInfo = FieldOf(obj.GetType(), XmlConvert.DecodeName(child.LocalName))
                If f Is Nothing Then Continue For
                Dim cur As Object = f.GetValue(obj)
                If cur IsNot Nothing AndAlso IsRecord(cur.GetType()) AndAlso Not child.HasAttribute("null") AndAlso
                   (Not child.HasAttribute("class") OrElse ClassOf(child) Is cur.GetType()) Then
                    ReadFields(cur, child)
                Else
                    f.SetValue(obj, ReadValue(child))
                End If
            Next
        End Sub
    End Class

    Partial Public Class SheetView
        Implements FarPoint.Win.ISerializeSupport

        ''' <summary>Writes the sheet into the element the writer is in: its class, then its store and settings.</summary>
        Public Function Serialize(ByVal w As XmlTextWriter) As Boolean Implements FarPoint.Win.ISerializeSupport.Serialize
            WriteXml(w, False)
            Return True
        End Function
        ''' <summary>Makes the sheet what the element at the reader holds.</summary>
        Public Function Deserialize(ByVal r As XmlNodeReader) As Boolean Implements FarPoint.Win.ISerializeSupport.Deserialize
            Dim doc As New XmlDocument()
            doc.LoadXml(r.ReadOuterXml())
            ReadXml(doc.DocumentElement)
            Return True
        End Function

        Friend Sub WriteXml(ByVal w As XmlWriter, ByVal dataOnly As Boolean)
            SpreadXml.WriteClass(w, [GetType]())
            If dataOnly Then
                SpreadXml.WriteValue(w, "Settings", New Dictionary(Of String, Object) From {{"SheetName", SheetName}})
            Else
                SpreadXml.WriteFields(w, Me, {"Settings", "_printInfo", "Selections", "RowViewports", "ColumnViewports", "_activeRow", "_activeColumn"})
                If _namedStyles IsNot Nothing AndAlso (Owner Is Nothing OrElse _namedStyles IsNot Owner.NamedStyles) Then SpreadXml.WriteValue(w, "_namedStyles", _namedStyles)
            End If
            WriteArea(w, "DataArea", DataArea, dataOnly, "Rows", "Columns")
            WriteArea(w, "ColumnHeaderArea", ColumnHeaderArea, dataOnly, "Rows")
            WriteArea(w, "RowHeaderArea", RowHeaderArea, dataOnly, "Columns")
        End Sub
        ''' <summary>An area with its cells, spans, default style and own axes; with dataOnly the cells' data and the axes' counts alone.</summary>
        Private Shared Sub WriteArea(ByVal w As XmlWriter, ByVal name As String, ByVal area As CellArea, ByVal dataOnly As Boolean, ByVal ParamArray axes As String())
            w.WriteStartElement(name)
            SpreadXml.WriteClass(w, GetType(CellArea))
            If dataOnly Then
                Dim cells As New Dictionary(Of Point, CellData)
                For Each kv As KeyValuePair(Of Point, CellData) In area.Cells
                    cells(kv.Key) = New CellData() With {.Value = kv.Value.Value, .Formula = kv.Value.Formula, .Note = kv.Value.Note, .Tag = kv.Value.Tag}
                Next
                SpreadXml.WriteValue(w, "Cells", cells)
                For Each a As String In axes
                    w.WriteStartElement(a)
                    SpreadXml.WriteClass(w, GetType(Axis))
                    SpreadXml.WriteFields(w, If(a = "Rows", area.Rows, area.Columns), {"Count"})
                    w.WriteEndElement()
                Next
            Else
                Dim names As New List(Of String)(axes)
                names.AddRange({"Cells", "Spans", "DefaultStyle"})
                SpreadXml.WriteFields(w, area, names.ToArray())
            End If
            w.WriteEndElement()
        End Sub

        ''' <summary>Empties the sheet and reads it from an element written by WriteXml.</summary>
        Friend Sub ReadXml(ByVal e As XmlElement)
            Settings.Clear()
            Clear()
            SpreadXml.ReadFields(Me, e)
            For Each a As CellArea In {DataArea, ColumnHeaderArea, RowHeaderArea}
                a.Data.Raise() : a.Span.Raise() : a.Style.Raise(Model.SheetStyleModelEventType.ChangeAll)
                a.Rows.Model.Raise() : a.Columns.Model.Raise()
            Next
            OnChanged("Open")
        End Sub
        ''' <summary>Takes the name, counts and cell data of a sheet read from data-only XML; the cells keep their own settings.</summary>
        Friend Sub MergeDataFrom(ByVal source As SheetView)
            SheetName = source.SheetName
            RowCount = source.RowCount : ColumnCount = source.ColumnCount
            ColumnHeaderRowCount = source.ColumnHeaderRowCount : RowHeaderColumnCount = source.RowHeaderColumnCount
            For Each pair As CellArea() In {({DataArea, source.DataArea}), ({ColumnHeaderArea, source.ColumnHeaderArea}), ({RowHeaderArea, source.RowHeaderArea})}
                For Each d As CellData In pair(0).Cells.Values
                    d.Value = Nothing : d.Formula = Nothing : d.Note = Nothing : d.Tag = Nothing
                Next
                For Each kv As KeyValuePair(Of Point, CellData) In pair(1).Cells
                    Dim d As CellData = pair(0).GetCell(kv.Key.Y, kv.Key.X, True)
                    d.Value = kv.Value.Value : d.Formula = kv.Value.Formula : d.Note = kv.Value.Note : d.Tag = kv.Value.Tag
                Next
                pair(0).Data.Raise()
            Next
        End Sub
    End Class

    Partial Public Class FpSpread
        ''' <summary>Writes the control (its settings, named styles and sheets) to a file; False when the file can't be written.</summary>
        Public Function Save(ByVal fileName As String, ByVal dataOnly As Boolean) As Boolean
            Try
                Using fs As New FileStream(fileName, FileMode.Create)
                    Return Save(fs, dataOnly)
                End Using
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function
        ''' <summary>Writes the control to the stream and leaves the stream open at its end. With dataOnly only the sheets' names, counts and cell data.</summary>
        Public Function Save(ByVal stream As Stream, ByVal dataOnly As Boolean) As Boolean
            Dim w As New XmlTextWriter(stream, New Text.UTF8Encoding(False)) With {.Formatting = Formatting.Indented}
            w.WriteStartDocument()
            w.WriteStartElement("Spread")
            SpreadXml.WriteClass(w, [GetType]())
            w.WriteAttributeString("dataOnly", dataOnly.ToString())
            If Not dataOnly Then
                w.WriteStartElement("Settings")
                For Each p As PropertyInfo In SettingProperties()
                    SpreadXml.WriteValue(w, p.Name, p.GetValue(Me, Nothing))
                Next
                w.WriteEndElement()
                SpreadXml.WriteValue(w, "NamedStyles", _namedStyles)
            End If
            For Each s As SheetView In _sheets
                w.WriteStartElement("Sheet")
                s.WriteXml(w, dataOnly)
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            w.WriteEndDocument()
            w.Flush()
            Return True
        End Function
        ''' <summary>The control's own settings: its read-write properties whose values are written as text (not the passing edit state).</summary>
        Private Shared Function SettingProperties() As List(Of PropertyInfo)
            Dim list As New List(Of PropertyInfo)
            For Each p As PropertyInfo In GetType(FpSpread).GetProperties(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
                If p.CanRead AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0 AndAlso p.Name <> "EditMode" AndAlso TypeDescriptor.GetConverter(p.PropertyType).CanConvertFrom(GetType(String)) Then list.Add(p)
            Next
            Return list
        End Function

        ''' <summary>Loads a file written by Save; False (and the control unchanged) when it is not such a file.</summary>
        Public Function Open(ByVal fileName As String) As Boolean
            Try
                Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                    Return Open(fs)
                End Using
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Loads XML written by Save from the stream's position. Data-only XML puts its cell data into
        ''' the sheets there are (which keep their settings) and adds or removes sheets to its count.
        ''' False, with the control unchanged, when the stream holds no such XML or names a class that can't be had.
        ''' </summary>
        Public Function Open(ByVal stream As Stream) As Boolean
            Dim root As XmlElement, sheets As New List(Of SheetView)
            Try
                Dim doc As New XmlDocument()
                doc.Load(stream)
                root = doc.DocumentElement
                If root.Name <> "Spread" OrElse Not GetType(FpSpread).IsAssignableFrom(SpreadXml.ClassOf(root)) Then Return False
                For Each e As XmlElement In root.SelectNodes("Sheet")
                    Dim s As SheetView = CType(Activator.CreateInstance(SpreadXml.ClassOf(e)), SheetView)
                    s.ReadXml(e)
                    sheets.Add(s)
                Next
            Catch ex As Exception When TypeOf ex Is XmlException OrElse TypeOf ex Is TypeLoadException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is InvalidCastException OrElse
                                         TypeOf ex Is MissingMemberException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentException
                Return False
            End Try
            If root.GetAttribute("dataOnly") = "True" Then
                For i As Integer = 0 To sheets.Count - 1
                    If i < _sheets.Count Then _sheets(i).MergeDataFrom(sheets(i)) Else _sheets.Add(sheets(i))
                Next
                _sheets.Count = sheets.Count
                Return True
            End If
            _sheets.Clear()
            _namedStyles.Clear()
            If root("NamedStyles") IsNot Nothing Then
                For Each ns As NamedStyle In CType(SpreadXml.ReadValue(root("NamedStyles")), NamedStyleCollection)
                    _namedStyles.Add(ns)
                Next
            End If
            _sheets.AddRange(sheets.ToArray())
            Dim settings As XmlElement = root("Settings")
            For Each p As PropertyInfo In SettingProperties()
                If settings IsNot Nothing AndAlso settings(p.Name) IsNot Nothing Then p.SetValue(Me, SpreadXml.ReadValue(settings(p.Name)), Nothing)
            Next
            Invalidate()
            Return True
        End Function

        ''' <summary>Whether the file holds the XML that Save writes.</summary>
        Public Function IsSpreadXmlFile(ByVal fileName As String) As Boolean
            Try
                Using r As XmlReader = XmlReader.Create(fileName)
                    Return r.MoveToContent() = XmlNodeType.Element AndAlso r.Name = "Spread" AndAlso r.GetAttribute("class") IsNot Nothing
                End Using
            Catch ex As Exception When TypeOf ex Is XmlException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Whether the file is a spreadsheet in the control's older binary format: binary content (a zero
        ''' byte in its first block) that is not an Excel file. That format can't be read here: Open returns False on it.
        ''' </summary>
        Public Function IsSpreadSSFile(ByVal fileName As String) As Boolean
            Dim head As Byte() = FileHead(fileName, 512)
            Return head IsNot Nothing AndAlso Array.IndexOf(head, CByte(0)) >= 0 AndAlso Not IsExcelFile(fileName)
        End Function
        ''' <summary>Up to count bytes from the file's start; Nothing when it can't be read.</summary>
        Private Shared Function FileHead(ByVal fileName As String, ByVal count As Integer) As Byte()
            Try
                Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                    Dim b(count - 1) As Byte
                    ReDim Preserve b(fs.Read(b, 0, count) - 1)
                    Return b
                End Using
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return Nothing
            End Try
        End Function
    End Class
End Namespace
