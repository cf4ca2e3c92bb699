' Stand-in for DevExpress XPO: the data layer, one XML data file holding every committed persistent object.
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Xml.Linq
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo.DB
    ''' <summary>
    ''' Only two of XPO's values are declared here; XPO's AutoCreateOption also has SchemaOnly and
    ''' SchemaAlreadyExists.
    ''' </summary>
    Public Enum AutoCreateOption
        None
        DatabaseAndSchema
    End Enum

    Public Enum SortingDirection
        Ascending
        Descending
    End Enum
End Namespace

Namespace DevExpress.Xpo

    ''' <summary>
    ''' Declares no members of its own, unlike XPO's IDataLayer, which exposes the metadata
    ''' dictionary, the auto-create option and the select, modify and schema-update calls.
    ''' </summary>
    Public Interface IDataLayer
        Inherits IDisposable
    End Interface

    Partial Public Class XpoDefault
        Private Shared ReadOnly _layers As New Dictionary(Of String, XmlDataLayer)(StringComparer.Ordinal)

        ''' <summary>The data layer of the XML data file at the given path (one shared layer per file).</summary>
        Public Shared Function GetDataLayer(ByVal connectionString As String, ByVal autoCreateOption As DB.AutoCreateOption) As IDataLayer
            Dim fullPath As String = Path.GetFullPath(connectionString)
            SyncLock _layers
                Dim layer As XmlDataLayer = Nothing
                If Not _layers.TryGetValue(fullPath, layer) Then
                    layer = New XmlDataLayer(fullPath)
                    _layers(fullPath) = layer
                End If
                Return layer
            End SyncLock
        End Function
    End Class

    ''' <summary>One committed object: its class, key and the raw values of its persistent members (references as Oid).</summary>
    Friend Class StoredObject
        Public TypeName As String
        Public Oid As Guid
        Public ReadOnly Values As New Dictionary(Of String, Object)
    End Class

    ''' <summary>The committed store kept in memory and written as a whole to the XML file on each commit.</summary>
    Friend Class XmlDataLayer
        Implements IDataLayer

        Public ReadOnly FilePath As String
        Public ReadOnly Objects As New Dictionary(Of Guid, StoredObject)

        Public Sub New(ByVal filePath As String)
            Me.FilePath = filePath
            If File.Exists(filePath) Then Load()
        End Sub

        ''' <summary>
        ''' Reads the whole file into memory once, when the layer is built. Changes made to the file
        ''' afterwards by other processes are not seen.
        ''' </summary>
        Private Sub Load()
            Dim doc As XDocument = XDocument.Load(FilePath)
            For Each e As XElement In doc.Root.Elements("Object")
                Dim so As New StoredObject With {.TypeName = CStr(e.Attribute("Class")), .Oid = New Guid(CStr(e.Attribute("Oid")))}
                For Each v As XElement In e.Elements("Value")
                    so.Values(CStr(v.Attribute("Name"))) = ParseValue(CStr(v.Attribute("Type")), v.Value)
                Next
                Objects(so.Oid) = so
            Next
        End Sub

        Private Shared Function ParseValue(ByVal type As String, ByVal text As String) As Object
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            Select Case type
                Case "String" : Return text
                Case "Decimal" : Return Decimal.Parse(text, inv)
                Case "Int32" : Return Integer.Parse(text, inv)
                Case "Int64", "Enum" : Return Long.Parse(text, inv)
                Case "Double" : Return Double.Parse(text, NumberStyles.Float, inv)
                Case "Boolean" : Return Boolean.Parse(text)
                Case "DateTime" : Return DateTime.Parse(text, inv, DateTimeStyles.RoundtripKind)
                Case Else : Return New Guid(text)  ' Guid and Ref
            End Select
        End Function

        ''' <summary>Creates the data file (an empty store) when it is missing.</summary>
        Public Sub EnsureFile()
            If Not File.Exists(FilePath) Then Save()
        End Sub

        ''' <summary>Writes the whole store to the data file.</summary>
        Public Sub Save()
            Dim root As New XElement("XpoData")
            For Each so As StoredObject In Objects.Values
                Dim e As New XElement("Object", New XAttribute("Class", so.TypeName), New XAttribute("Oid", so.Oid.ToString()))
                For Each kv As KeyValuePair(Of String, Object) In so.Values
                    If kv.Value Is Nothing Then Continue For
                    Dim typeName As String = If(TypeOf kv.Value Is [Enum], "Enum", kv.Value.GetType().Name)
                    Dim text As String
                    If TypeOf kv.Value Is DateTime Then
                        text = CDate(kv.Value).ToString("o", CultureInfo.InvariantCulture)
                    ElseIf TypeOf kv.Value Is [Enum] Then
                        text = Convert.ToInt64(kv.Value).ToString(CultureInfo.InvariantCulture)
                    ElseIf TypeOf kv.Value Is Double Then
                        text = CDbl(kv.Value).ToString("R", CultureInfo.InvariantCulture)
                    Else
                        text = Convert.ToString(kv.Value, CultureInfo.InvariantCulture)
                    End If
                    e.Add(New XElement("Value", New XAttribute("Name", kv.Key), New XAttribute("Type", typeName), text))
                Next
                root.Add(e)
            Next
            Dim dir As String = Path.GetDirectoryName(FilePath)
            If dir <> "" AndAlso Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            Call New XDocument(root).Save(FilePath)
        End Sub

        ''' <summary>Stores the object's current persistent values (replacing the earlier stored version).</summary>
        Public Function Write(ByVal obj As XPBaseObject) As StoredObject
            Dim so As New StoredObject With {.TypeName = obj.GetType().FullName, .Oid = obj.Oid}
            For Each p As PropertyInfo In XPMetadata.PersistentProperties(obj.GetType())
                If p.Name = "Oid" Then Continue For
                Dim v As Object = p.GetValue(obj, Nothing)
                If TypeOf v Is XPBaseObject Then v = DirectCast(v, XPBaseObject).Oid
                so.Values(p.Name) = v
            Next
            Objects(so.Oid) = so
            Return so
        End Function

        ''' <summary>Committed rows of the type (or its descendants) that fit the criteria.</summary>
        Public Function SelectRows(ByVal session As Session, ByVal type As Type, ByVal criteria As CriteriaOperator) As List(Of StoreRow)
            Dim result As New List(Of StoreRow)
            For Each so As StoredObject In Objects.Values.ToList()
                Dim t As Type = XPMetadata.ResolveType(so.TypeName)
                If t Is Nothing OrElse Not type.IsAssignableFrom(t) Then Continue For
                Dim row As New StoreRow(Me, session, t, so)
                If criteria Is Nothing OrElse CriteriaEvaluator.ToBool(CriteriaEvaluator.Eval(criteria, row)) Then result.Add(row)
            Next
            Return result
        End Function

        ''' <summary>
        ''' Releases nothing. The same cached instance is still returned by GetDataLayer and stays
        ''' usable after disposal, unlike an XPO data layer, which disposes its connection provider.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' The layer stays shared by path; there is nothing to release.
        End Sub
    End Class

    ''' <summary>A committed object seen by the criteria evaluator: members read from the stored values.</summary>
    Friend Class StoreRow
        Public ReadOnly Layer As XmlDataLayer
        Public ReadOnly Session As Session
        Public ReadOnly Type As Type
        Public ReadOnly Obj As StoredObject

        Public Sub New(ByVal layer As XmlDataLayer, ByVal session As Session, ByVal type As Type, ByVal obj As StoredObject)
            Me.Layer = layer
            Me.Session = session
            Me.Type = type
            Me.Obj = obj
        End Sub

        ''' <summary>Reads a dotted path, following references through the store.</summary>
        Public Function Read(ByVal path As String) As Object
            Dim parts() As String = path.Split("."c)
            Dim cur As StoreRow = Me
            For i As Integer = 0 To parts.Length - 1
                Dim v As Object = cur.ReadMember(parts(i))
                If i = parts.Length - 1 OrElse v Is Nothing Then Return v
                If TypeOf v Is ObjRef Then
                    cur = cur.Follow(DirectCast(v, ObjRef).Oid)
                    If cur Is Nothing Then Return Nothing
                Else
                    Return CriteriaEvaluator.ReadLive(v, String.Join(".", parts, i + 1, parts.Length - i - 1))
                End If
            Next
            Return Nothing
        End Function

        Private Function Follow(ByVal oid As Guid) As StoreRow
            Dim so As StoredObject = Nothing
            If Not Layer.Objects.TryGetValue(oid, so) Then Return Nothing
            Dim t As Type = XPMetadata.ResolveType(so.TypeName)
            Return If(t Is Nothing, Nothing, New StoreRow(Layer, Session, t, so))
        End Function

        Private Function ReadMember(ByVal name As String) As Object
            If name = "Oid" Then Return Obj.Oid
            Dim p As PropertyInfo = XPMetadata.FindProperty(Type, name)
            If p Is Nothing Then Return Nothing
            Dim aliasExpr As CriteriaOperator = XPMetadata.AliasOf(p)
            If aliasExpr IsNot Nothing Then Return CriteriaEvaluator.Eval(aliasExpr, Me)
            If XPMetadata.IsPersistent(Type, p) Then
                Dim raw As Object = Nothing
                Obj.Values.TryGetValue(name, raw)
                Return XPMetadata.ConvertStored(raw, p.PropertyType)
            End If
            ' Not stored and not an alias: ask the session's instance.
            If Session Is Nothing Then Return Nothing
            Return p.GetValue(Session.GetOrLoad(Obj), Nothing)
        End Function
    End Class

End Namespace
