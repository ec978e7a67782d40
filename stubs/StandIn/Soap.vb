' Stand-in for the municipal NFS-e web services used by the project's runs and tests.
' The SOAP side: the operations are read from the proxies' own attributes in the built InteropNFSe.dll
' (MetadataLoadContext, nothing of it runs here), and each answer is written in the exact form that the
' matching proxy reads, its values computed from the request.
Imports System.IO
Imports System.Reflection
Imports System.Xml

Public Class SoapOperation
    Public Method As MethodInfo
    Public Action As String
    Public Rpc, Encoded, Bare As Boolean
    Public RequestName, RequestNs, ResponseName, ResponseNs, DefaultNs As String
    Public Request As XName
End Class

Public Module Soap
    Public ReadOnly Operations As New List(Of SoapOperation)
    Private ReadOnly XsiNs As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"
    Private ReadOnly XsdNs As XNamespace = "http://www.w3.org/2001/XMLSchema"
    Private ReadOnly EncNs As XNamespace = "http://schemas.xmlsoap.org/soap/encoding/"
    Private Const Soap12 = "http://www.w3.org/2003/05/soap-envelope"
    Private proxyAssembly As Assembly

    ' What one answer is computed from.
    Private Class Ctx
        Public Op As SoapOperation
        Public Payload, Serial As String
        Public Nodes As List(Of XElement)
    End Class

    Public Sub Load(dllPath As String)
        dllPath = Path.GetFullPath(dllPath)
        Dim core = "/usr/lib/mono/4.5"
        If Not File.Exists(Path.Combine(core, "mscorlib.dll")) Then
            core = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile),
                                ".nuget/packages/microsoft.netframework.referenceassemblies.net48/1.0.3/build/.NETFramework/v4.8")
        End If
        Dim files = Directory.GetFiles(core, "*.dll").Concat(Directory.GetFiles(Path.Combine(core, "Facades"), "*.dll")) _
            .Concat(Directory.GetFiles(Path.GetDirectoryName(dllPath), "*.dll")).GroupBy(Function(f) Path.GetFileName(f)).Select(Function(g) g.First())
        Dim mlc As New MetadataLoadContext(New PathAssemblyResolver(files), "mscorlib")
        proxyAssembly = mlc.LoadFromAssemblyPath(dllPath)
        Dim types As Type()
        Try
            types = proxyAssembly.GetTypes()
        Catch ex As ReflectionTypeLoadException
            types = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
        End Try
        For Each t In types
            If Not IsProxy(t) Then Continue For
            Dim defaultNs = "http://tempuri.org/"
            Dim b = t
            While b IsNot Nothing AndAlso b.Assembly Is proxyAssembly
                Dim wsb = Attr(b.GetCustomAttributesData(), "WebServiceBindingAttribute")
                If wsb IsNot Nothing AndAlso Named(wsb, "Namespace") IsNot Nothing Then defaultNs = CStr(Named(wsb, "Namespace")) : Exit While
                b = b.BaseType
            End While
            For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance)
                Dim attrs = m.GetCustomAttributesData()
                Dim a = Attr(attrs, "SoapDocumentMethodAttribute")
                Dim rpc = a Is Nothing
                If rpc Then a = Attr(attrs, "SoapRpcMethodAttribute")
                If a Is Nothing Then Continue For
                ' Use and ParameterStyle left at Default (0) are resolved here by method kind
                ' alone: rpc means encoded, document means literal and wrapped. A class-level
                ' SoapDocumentServiceAttribute or SoapRpcServiceAttribute, which the framework
                ' consults for Default, is not read.
                Dim use = CInt(If(Named(a, "Use"), 0)), style = CInt(If(Named(a, "ParameterStyle"), 0))
                Dim op As New SoapOperation With {
                    .Method = m, .Rpc = rpc, .DefaultNs = defaultNs,
                    .Action = If(a.ConstructorArguments.Count > 0, CStr(a.ConstructorArguments(0).Value), ""),
                    .Encoded = If(use = 0, rpc, use = 1), .Bare = Not rpc AndAlso style = 1,
                    .RequestName = NonEmpty(CStr(Named(a, "RequestElementName")), m.Name),
                    .RequestNs = If(CStr(Named(a, "RequestNamespace")), defaultNs),
                    .ResponseName = NonEmpty(CStr(Named(a, "ResponseElementName")), m.Name & "Response"),
                    .ResponseNs = If(CStr(Named(a, "ResponseNamespace")), defaultNs)}
                op.Request = XName.Get(op.RequestName, op.RequestNs)
                If op.Bare Then
                    Dim p = m.GetParameters().FirstOrDefault(Function(x) IsInput(x))
                    If p Is Nothing Then Continue For
                    Dim pa = Attr(p.GetCustomAttributesData(), "XmlElementAttribute")
                    op.Request = XName.Get(NonEmpty(AName(pa, "ElementName"), p.Name), If(CStr(Named(pa, "Namespace")), op.RequestNs))
                End If
                Operations.Add(op)
            Next
        Next
    End Sub

    Private Function IsProxy(t As Type) As Boolean
        Dim b = t.BaseType
        While b IsNot Nothing
            If b.FullName = "System.Web.Services.Protocols.SoapHttpClientProtocol" Then Return True
            b = b.BaseType
        End While
        Return False
    End Function

    Private Function IsInput(p As ParameterInfo) As Boolean
        Return Not (p.IsOut AndAlso Not p.IsIn) AndAlso Attr(p.GetCustomAttributesData(), "XmlIgnoreAttribute") Is Nothing
    End Function

    ' ---- custom attribute helpers (MetadataLoadContext gives CustomAttributeData only) ----
    Private Function Attr(attrs As IList(Of CustomAttributeData), name As String) As CustomAttributeData
        Return attrs.FirstOrDefault(Function(a) a.AttributeType.Name = name)
    End Function

    Private Function Named(a As CustomAttributeData, name As String) As Object
        If a Is Nothing Then Return Nothing
        For Each n In a.NamedArguments
            If n.MemberName = name Then Return n.TypedValue.Value
        Next
        Return Nothing
    End Function

    ' The name an attribute gives: its first String constructor argument, else the named argument.
    Private Function AName(a As CustomAttributeData, named As String) As String
        If a Is Nothing Then Return Nothing
        For Each c In a.ConstructorArguments
            If TypeOf c.Value Is String Then Return CStr(c.Value)
        Next
        Return CStr(Soap.Named(a, named))
    End Function

    Private Function AType(a As CustomAttributeData) As Type
        If a Is Nothing Then Return Nothing
        For Each c In a.ConstructorArguments
            If TypeOf c.Value Is Type Then Return CType(c.Value, Type)
        Next
        Return CType(Named(a, "Type"), Type)
    End Function

    Private Function NonEmpty(s As String, fallback As String) As String
        Return If(String.IsNullOrEmpty(s), fallback, s)
    End Function

    ' Namespace of an accessor: its own Namespace, else none when unqualified, else the one around it.
    Private Function AccessorNs(a As CustomAttributeData, qualifiedNs As String) As String
        If Named(a, "Namespace") IsNot Nothing Then Return CStr(Named(a, "Namespace"))
        Return If(CInt(If(Named(a, "Form"), 0)) = 2, "", qualifiedNs)
    End Function

    ' ---- the answer ----
    Public Function Answer(envelope As XDocument, action As String, host As String, serial As String, ByRef status As Integer, ByRef contentType As String) As String
        Dim envNs = envelope.Root.Name.Namespace
        If envNs.NamespaceName = Soap12 Then contentType = "application/soap+xml; charset=utf-8"
        Dim body = envelope.Root.Element(envNs + "Body")
        Dim first = body?.Elements().FirstOrDefault()
        If first Is Nothing Then Return Fault(envNs, "StandIn: the request has no Body element", status)
        Dim cands = Operations.Where(Function(o) o.Request = first.Name).ToList()
        If cands.Count = 0 Then Return Fault(envNs, $"StandIn: no operation of the proxies has the request element {{{first.Name.NamespaceName}}}{first.Name.LocalName}", status)
        If cands.Any(Function(o) o.Action = action) Then cands = cands.Where(Function(o) o.Action = action).ToList()
        ' Several proxies may share a request element: prefer the one whose (web reference) namespace names the
        ' host and whose parameters the request carries; among equals the fullest answer, which the others read too.
        Dim parts = If(cands(0).Bare, body.Elements(), first.Elements()).Select(Function(p) Deref(p, body)).ToList()
        Dim names = parts.Select(Function(p) p.Name.LocalName).ToList()
        Dim labels = host.ToLowerInvariant().Split("."c)
        Dim best = cands.GroupBy(Function(o) 100 * If(o.Method.ReflectedType.Namespace, "").ToLowerInvariant().Split("."c).Count(Function(x) labels.Contains(x)) +
                                             o.Method.GetParameters().Count(Function(p) names.Contains(PartName(p)))).OrderByDescending(Function(g) g.Key).First()
        Dim c As New Ctx With {.Serial = serial, .Payload = String.Concat(parts.Select(Function(p) p.Value)),
                               .Nodes = parts.SelectMany(Function(p) p.Elements()).ToList()}
        Try
            Return best.Select(Function(o) Build(o, envelope, c)).OrderByDescending(Function(a) a.Length).First()
        Catch ex As Exception
            Return Fault(envNs, "StandIn: " & ex.Message, status)
        End Try
    End Function

    Private Function Build(op As SoapOperation, envelope As XDocument, c As Ctx) As String
        c.Op = op
        Dim envNs = envelope.Root.Name.Namespace
        Dim wrapper = If(op.Bare, New XElement("x"), New XElement(XName.Get(op.ResponseName, op.ResponseNs)))
        If op.Encoded Then wrapper.SetAttributeValue(envNs + "encodingStyle", EncNs.NamespaceName)
        Dim m = op.Method
        Dim partNs = If(op.Rpc, "", op.ResponseNs)
        If m.ReturnType.FullName <> "System.Void" Then
            WriteAccessor(wrapper, m.ReturnType, m.ReturnParameter.GetCustomAttributesData(), m.Name & "Result", partNs, 0, c)
        End If
        For Each p In m.GetParameters().Where(Function(x) x.ParameterType.IsByRef)
            WriteAccessor(wrapper, p.ParameterType.GetElementType(), p.GetCustomAttributesData(), p.Name, partNs, 0, c)
        Next
        Dim response As New XElement(envNs + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", envNs),
            New XAttribute(XNamespace.Xmlns + "xsi", XsiNs), New XAttribute(XNamespace.Xmlns + "xsd", XsdNs))
        If op.Encoded Then response.Add(New XAttribute(XNamespace.Xmlns + "soapenc", EncNs))
        If envelope.Root.Element(envNs + "Header") IsNot Nothing Then response.Add(New XElement(envelope.Root.Element(envNs + "Header")))
        response.Add(New XElement(envNs + "Body", If(op.Bare, CObj(wrapper.Elements()), wrapper)))
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & response.ToString(SaveOptions.DisableFormatting)
    End Function

    Private Function PartName(p As ParameterInfo) As String
        Dim a = p.GetCustomAttributesData().FirstOrDefault(Function(x) x.AttributeType.Name = "XmlElementAttribute" OrElse x.AttributeType.Name = "SoapElementAttribute")
        Return NonEmpty(AName(a, "ElementName"), p.Name)
    End Function

    ' rpc/encoded requests may carry a part as href="#id" to a multiRef element.
    Private Function Deref(e As XElement, body As XElement) As XElement
        Dim href = CStr(e.Attribute("href"))
        If href Is Nothing OrElse Not href.StartsWith("#") Then Return e
        Return If(body.Elements().FirstOrDefault(Function(x) CStr(x.Attribute("id")) = href.Substring(1)), e)
    End Function

    Private Function Fault(envNs As XNamespace, text As String, ByRef status As Integer) As String
        status = 500
        Console.Error.WriteLine(text)
        Dim f As XElement
        If envNs.NamespaceName = Soap12 Then
            f = New XElement(envNs + "Fault", New XElement(envNs + "Code", New XElement(envNs + "Value", "soap:Sender")),
                             New XElement(envNs + "Reason", New XElement(envNs + "Text", New XAttribute(XNamespace.Xml + "lang", "pt"), text)))
        Else
            f = New XElement(envNs + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", text))
        End If
        Return New XElement(envNs + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", envNs), New XElement(envNs + "Body", f)).ToString(SaveOptions.DisableFormatting)
    End Function

    ' One accessor (return value, ByRef parameter, field or property) written the way XmlSerializer reads it.
    Private Sub WriteAccessor(parent As XElement, t As Type, attrs As IList(Of CustomAttributeData), defName As String, outerNs As String, depth As Integer, c As Ctx)
        ' XmlAnyElement and XmlAnyAttribute members get nothing here. XmlSerializer on the client
        ' fills them with unmatched content, so they read back empty.
        If Attr(attrs, "XmlIgnoreAttribute") IsNot Nothing OrElse Attr(attrs, "SoapIgnoreAttribute") IsNot Nothing OrElse
           Attr(attrs, "XmlAnyElementAttribute") IsNot Nothing OrElse Attr(attrs, "XmlAnyAttributeAttribute") IsNot Nothing Then Return
        Dim xa = Attr(attrs, "XmlAttributeAttribute")
        If xa IsNot Nothing Then
            parent.SetAttributeValue(XName.Get(NonEmpty(AName(xa, "AttributeName"), defName), If(CStr(Named(xa, "Namespace")), "")), Scalar(Plain(t), CStr(Named(xa, "DataType")), c))
            Return
        End If
        If Attr(attrs, "XmlTextAttribute") IsNot Nothing Then parent.Add(Scalar(Plain(t), Nothing, c)) : Return
        Dim el = If(Attr(attrs, "XmlElementAttribute"), Attr(attrs, "SoapElementAttribute"))
        Dim name = NonEmpty(AName(el, "ElementName"), defName)
        Dim ns = If(c.Op.Encoded, "", AccessorNs(el, outerNs))
        t = Plain(If(AType(el), t))
        If t.IsArray AndAlso t.GetElementType().FullName <> "System.Byte" Then
            Dim itemT = t.GetElementType()
            If el IsNot Nothing AndAlso Not c.Op.Encoded AndAlso Attr(attrs, "XmlArrayAttribute") Is Nothing Then
                WriteValue(parent, name, ns, itemT, Named(el, "DataType"), depth, c) ' flat: the items are the member's own elements
                Return
            End If
            Dim arr = Attr(attrs, "XmlArrayAttribute")
            If arr IsNot Nothing Then name = NonEmpty(AName(arr, "ElementName"), name) : ns = AccessorNs(arr, outerNs)
            Dim w As New XElement(XName.Get(name, ns))
            Dim item = Attr(attrs, "XmlArrayItemAttribute")
            If c.Op.Encoded Then
                w.SetAttributeValue(XsiNs + "type", "soapenc:Array")
                ' The declared arrayType is always [1], and the single item below is written only
                ' while depth is under 3. A client therefore reads arrays of at most one element.
                w.SetAttributeValue(EncNs + "arrayType", TypeRef(w, itemT, c) & "[1]")
            End If
            If depth < 3 Then WriteValue(w, NonEmpty(AName(item, "ElementName"), XmlTypeName(itemT)), If(c.Op.Encoded, "", AccessorNs(item, outerNs)), If(AType(item), itemT), Named(item, "DataType"), depth, c)
            parent.Add(w)
        Else
            WriteValue(parent, name, ns, t, Named(el, "DataType"), depth, c)
        End If
    End Sub

    Private Sub WriteValue(parent As XElement, name As String, ns As String, t As Type, dataType As Object, depth As Integer, c As Ctx)
        t = Plain(t)
        Dim e As New XElement(XName.Get(name, ns))
        If t.FullName.StartsWith("System.Xml.Xml") Then ' XmlNode, XmlElement: the request's own elements
            ' An XmlNode or XmlElement result echoes copies of the request parts' child elements,
            ' or the joined part text when there are none. The client thus receives its own
            ' submission as the answer.
            If c.Nodes.Count > 0 Then e.Add(c.Nodes.Select(Function(n) New XElement(n))) Else e.Value = c.Payload
        ElseIf IsScalar(t) Then
            ' A top-level string result, such as the ISSCECAM proxies' Outputxml, is a
            ' RespostaStandIn element rather than service XML. It holds the method name, the TLS
            ' client certificate serial (empty without TLS) and the request text.
            e.Value = If(depth = 0 AndAlso t.FullName = "System.String",
                         $"<RespostaStandIn operacao=""{c.Op.Method.Name}"" certificado=""{c.Serial}"">{c.Payload}</RespostaStandIn>",
                         Scalar(t, CStr(dataType), c))
            If c.Op.Encoded OrElse t.FullName = "System.Object" Then e.SetAttributeValue(XsiNs + "type", TypeRef(e, t, c))
        Else
            ' Objects nested deeper than this are left out, so their members stay unset in the
            ' deserialized reply.
            If depth > 2 Then Return
            If c.Op.Encoded Then e.SetAttributeValue(XsiNs + "type", TypeRef(e, t, c))
            Dim tns = TypeNs(t, c)
            For Each m In Members(t)
                Dim mt = If(TryCast(m, PropertyInfo)?.PropertyType, TryCast(m, FieldInfo)?.FieldType)
                WriteAccessor(e, mt, m.GetCustomAttributesData(), m.Name, tns, depth + 1, c)
            Next
        End If
        parent.Add(e)
    End Sub

    ' Public settable fields and properties, base class first, as XmlSerializer orders them.
    Private Function Members(t As Type) As List(Of MemberInfo)
        Dim chain As New List(Of Type)
        While t IsNot Nothing AndAlso t.Assembly Is proxyAssembly
            chain.Insert(0, t)
            t = t.BaseType
        End While
        Dim list As New List(Of MemberInfo)
        For Each ct In chain
            list.AddRange(ct.GetMembers(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).Where(
                Function(m) (TypeOf m Is FieldInfo AndAlso Not DirectCast(m, FieldInfo).IsInitOnly) OrElse
                            (TypeOf m Is PropertyInfo AndAlso DirectCast(m, PropertyInfo).GetSetMethod() IsNot Nothing AndAlso
                             DirectCast(m, PropertyInfo).GetIndexParameters().Length = 0)).OrderBy(Function(m) m.MetadataToken))
        Next
        ' XmlSerializer throws when only some members carry Order. Here a missing Order counts as
        ' 0, and the stable sort keeps declaration order among ties.
        Return list.OrderBy(Function(m) CInt(If(Named(Attr(m.GetCustomAttributesData(), "XmlElementAttribute"), "Order"), 0))).ToList()
    End Function

    Private Function Plain(t As Type) As Type
        If t.IsGenericType AndAlso t.GetGenericTypeDefinition().FullName = "System.Nullable`1" Then Return t.GetGenericArguments()(0)
        Return t
    End Function

    Private Function IsScalar(t As Type) As Boolean
        Return t.IsPrimitive OrElse t.IsEnum OrElse t.IsArray OrElse t.FullName = "System.String" OrElse t.FullName = "System.Decimal" OrElse
               t.FullName = "System.DateTime" OrElse t.FullName = "System.Object" OrElse t.FullName = "System.Guid"
    End Function

    ' Values: strings the payload, numbers its length, booleans true, dates now, enums their first value.
    Private Function Scalar(t As Type, dataType As String, c As Ctx) As String
        If t.IsEnum Then
            Dim f = t.GetFields(BindingFlags.Public Or BindingFlags.Static).First()
            Return NonEmpty(AName(If(Attr(f.GetCustomAttributesData(), "XmlEnumAttribute"), Attr(f.GetCustomAttributesData(), "SoapEnumAttribute")), "Name"), f.Name)
        End If
        Select Case t.FullName
            Case "System.String", "System.Object" : Return c.Payload
            Case "System.Boolean" : Return "true"
            ' The current local time is written with no fraction and no zone offset.
            Case "System.DateTime" : Return Date.Now.ToString(If(dataType = "date", "yyyy-MM-dd", If(dataType = "time", "HH:mm:ss", "yyyy-MM-ddTHH:mm:ss")))
            Case "System.Byte[]" : Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(c.Payload))
            Case "System.Guid" : Return Guid.NewGuid().ToString()
            ' Byte and SByte take the payload length modulo 128, so a 300-character payload gives
            ' 44, which parses for both. Every other number takes the raw length.
            Case "System.Byte", "System.SByte" : Return CStr(c.Payload.Length Mod 128)
            Case Else : Return CStr(c.Payload.Length)
        End Select
    End Function

    Private Function TypeNs(t As Type, c As Ctx) As String
        Dim a = Attr(t.GetCustomAttributesData(), If(c.Op.Encoded, "SoapTypeAttribute", "XmlTypeAttribute"))
        If a IsNot Nothing AndAlso Named(a, "Namespace") IsNot Nothing Then Return CStr(Named(a, "Namespace"))
        If a IsNot Nothing AndAlso a.ConstructorArguments.Count > 1 Then Return CStr(a.ConstructorArguments(1).Value)
        Return c.Op.DefaultNs
    End Function

    Private Function XmlTypeName(t As Type) As String
        Select Case t.FullName
            Case "System.String" : Return "string"
            Case "System.Int32" : Return "int"
            Case "System.Int64" : Return "long"
            Case "System.Int16" : Return "short"
            Case "System.Boolean" : Return "boolean"
            Case "System.Decimal" : Return "decimal"
            Case "System.Double" : Return "double"
            Case "System.Single" : Return "float"
            Case "System.DateTime" : Return "dateTime"
            Case "System.Byte" : Return "unsignedByte"
            Case "System.Byte[]" : Return "base64Binary"
            Case "System.Object" : Return "anyType"
        End Select
        Dim a = If(Attr(t.GetCustomAttributesData(), "XmlTypeAttribute"), Attr(t.GetCustomAttributesData(), "SoapTypeAttribute"))
        Return NonEmpty(AName(a, "TypeName"), t.Name)
    End Function

    ' A qualified type name for xsi:type / soapenc:arrayType, declaring its prefix on e when needed.
    Private Function TypeRef(e As XElement, t As Type, c As Ctx) As String
        ' Object values are tagged xsd:string because Scalar gives them the payload text.
        If t.FullName = "System.Object" Then Return "xsd:string"
        If IsScalar(t) AndAlso Not t.IsEnum Then Return "xsd:" & XmlTypeName(t)
        e.SetAttributeValue(XNamespace.Xmlns + "q1", TypeNs(t, c))
        Return "q1:" & XmlTypeName(t)
    End Function
End Module
