' Stand-in for the model database of the host programs SAP2000 and ETABS (see ApiProxy.vb). A model
' is kept as the Set and Add calls that built it, and a model file holds one such call a line:
' "Collection.Method", then tab-separated "Parameter=value" fields.
Imports System.Globalization
Imports System.IO
Imports System.Reflection

Public Class ModelStore

    ''' <summary>
    ''' What GetOAPIVersionNumber answers: the program's API version.
    ''' </summary>
    Public OAPIVersion As Double = 1.028

    ''' <summary>
    ''' One stored Set or Add call; Fields keeps its parameters in order, values as text.
    ''' </summary>
    Private Class Record
        Public Collection, Method, Item As String
        Public Fields As New List(Of KeyValuePair(Of String, String))

        Public Function Field(name As String) As String
            For Each f In Fields
                If String.Equals(f.Key, name, StringComparison.OrdinalIgnoreCase) Then Return f.Value
            Next
            Return Nothing
        End Function
    End Class

    Private ReadOnly records As New List(Of Record)
    Private ReadOnly items As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' The getters that read what the Add call of an object stored.
    ''' </summary>
    Private Shared ReadOnly readFromAdd As String() = {"CoordCartesian", "Points", "Section", "Property", "LoadType", "SelfWTMultiplier"}

    ''' <summary>
    ''' The property type that each defining Set function gives, by the function's name without
    ''' "Set" and a "_1" or "_2" suffix.
    ''' </summary>
    Private Shared ReadOnly typeOfSet As New Dictionary(Of String, String) From {
        {"Rectangle", "Rectangular"}, {"Circle", "Circle"}, {"Pipe", "Pipe"}, {"ConcretePipe", "ConcretePipe"},
        {"ISection", "I"}, {"Channel", "Channel"}, {"Tee", "T"}, {"SteelTee", "T"}, {"ConcreteTee", "ConcreteTee"},
        {"Angle", "Angle"}, {"SteelAngle", "Angle"}, {"ConcreteL", "Concrete_L"}, {"DblAngle", "DblAngle"},
        {"DblChannel", "DbChannel"}, {"Tube", "Box"}, {"ConcreteBox", "ConcreteBox"}, {"General", "General"},
        {"CoverPlatedI", "BuiltupICoverplate"}, {"NonPrismatic", "Variable"}, {"AutoSelectSteel", "Auto"},
        {"Linear", "Linear"}, {"Damper", "Damper"}, {"Gap", "Gap"}, {"Hook", "Hook"}, {"PlasticWen", "PlasticWen"},
        {"MultiLinearElastic", "MultilinearElastic"}, {"MultiLinearPlastic", "MultilinearPlastic"},
        {"RubberIsolator", "Isolator1"}, {"FrictionIsolator", "Isolator2"}, {"TCFrictionIsolator", "Isolator3"},
        {"TriplePendulumIsolator", "Isolator4"}, {"DamperBilinear", "DamperBilinear"}, {"DamperFrictionSpring", "DamperFrictionSpring"},
        {"Shell", "1"}, {"Slab", "1"}, {"Wall", "1"}, {"Plane", "2"}, {"Asolid", "3"},
        {"MPIsotropic", "0"}, {"MPOrthotropic", "1"}, {"MPAnisotropic", "2"}, {"MPUniaxial", "3"}}

    ''' <summary>
    ''' Getters whose array parameters take one component of a vector that the setter stored whole.
    ''' </summary>
    Private Shared ReadOnly vectorParts As New Dictionary(Of String, String()) From {
        {"Value", {"F1", "F2", "F3", "M1", "M2", "M3", "U1", "U2", "U3", "R1", "R2", "R3"}}, {"Vec", {"VecX", "VecY", "VecZ"}}}

    ''' <summary>
    ''' Carries out one API call. Its ByRef arguments are written back into args.
    ''' </summary>
    Public Function Answer(collection As String, method As MethodInfo, args() As Object) As Object
        Dim ps() As ParameterInfo = method.GetParameters()
        Dim name As String = method.Name
        Select Case name
            Case "GetOAPIVersionNumber"
                Return OAPIVersion
            Case "InitializeNewModel"
                records.Clear()
                items.Clear()
            Case "NewBlank"
                records.RemoveAll(Function(r) r.Collection <> "")
                items.Clear()
                Return 0
            Case "OpenFile"
                Return Open(CStr(args(0)))
            Case "Save"
                File.WriteAllLines(CStr(args(0)), records.Select(AddressOf LineOf))
                Return 0
            Case "GetDatabaseUnits"
                Return If(Find("", "", "InitializeNewModel").LastOrDefault()?.Field("Units"), "0")
            Case "GetPresentUnits"
                Return PresentUnits()
            Case "GetNameList"
                Dim names As List(Of String) = ItemsOf(collection)
                args(0) = names.Count
                args(1) = names.ToArray()
                Return 0
        End Select
        If name = "SetModifiers" AndAlso Not ItemsOf(collection).Contains(CStr(args(0)), StringComparer.OrdinalIgnoreCase) Then Return 1
        If name.StartsWith("Set") OrElse name.StartsWith("Add") OrElse name = "InitializeNewModel" Then Return Store(collection, method, ps, args)
        If Not (name.StartsWith("Get") OrElse name.StartsWith("Is") OrElse name = "Delete") Then Return 0
        Dim item As String = CStr(args(0))
        If Not ItemsOf(collection).Contains(item, StringComparer.OrdinalIgnoreCase) AndAlso Not (collection = "CoordSys" AndAlso item.ToUpperInvariant() = "GLOBAL") Then Return 1
        Select Case name
            Case "Delete"
                If Used(item) Then Return 1
                records.RemoveAll(AddressOf Find(collection, item, Nothing).Contains)
                ItemsOf(collection).Remove(item)
                Return 0
            Case "GetTemp"
                args(1) = 1
                args(2) = New Double() {0}
                Return 0
            Case "IsSpringCoupled"
                args(1) = Find(collection, item, "SetSpringCoupled").Any()
                Return 0
            Case "GetWeightAndMass"
                Dim rec As Record = Find(collection, item, "SetWeightAndMass").LastOrDefault()
                If rec Is Nothing Then Return 1
                Dim value As Double = CDbl(ToType(rec.Field("Value"), GetType(Double)))
                Dim g As Double = Gravity()
                args(1) = If(rec.Field("MyOption") = "2", value * g, value)
                args(2) = If(rec.Field("MyOption") = "2", value, value / g)
                Return 0
            Case "GetTypeOAPI"
                Return PropertyType(collection, item, ps, args)
            Case "GetDesignOrientation"
                Dim axes()() As Double = LocalAxes(collection, item)
                args(1) = ToType(If(Math.Abs(axes(2)(2)) < 0.000001, "Wall", "Floor"), ps(1).ParameterType)
                Return 0
            Case "GetTransformationMatrix"
                Dim axes()() As Double = LocalAxes(collection, item)
                Dim matrix(8) As Double
                For row As Integer = 0 To 2
                    For column As Integer = 0 To 2
                        matrix(3 * row + column) = axes(column)(row)
                    Next
                Next
                args(1) = matrix
                Return 0
        End Select
        If name.StartsWith("Get") Then Return Fetch(collection, item, name.Substring(3), ps, args)
        Return 0
    End Function

    ''' <summary>
    ''' Keeps a Set or Add call. An Add with a ByRef Name names the new object UserName when that
    ''' is free, else the lowest free number, and hands the name back.
    ''' </summary>
    Private Function Store(collection As String, method As MethodInfo, ps() As ParameterInfo, args() As Object) As Object
        Dim rec As New Record With {.Collection = collection, .Method = method.Name}
        For i As Integer = 0 To ps.Length - 1
            If method.Name.StartsWith("Add") AndAlso ps(i).Name = "Name" AndAlso ps(i).ParameterType.IsByRef Then
                Dim userName As String = CStr(args(Array.FindIndex(ps, Function(p) p.Name = "UserName")))
                Dim taken As List(Of String) = ItemsOf(collection)
                Dim number As Integer = 1
                Do While taken.Contains(number.ToString(), StringComparer.OrdinalIgnoreCase)
                    number += 1
                Loop
                args(i) = If(String.IsNullOrEmpty(userName) OrElse taken.Contains(userName, StringComparer.OrdinalIgnoreCase), number.ToString(), userName)
            End If
            rec.Fields.Add(New KeyValuePair(Of String, String)(ps(i).Name, Text(args(i))))
        Next
        Put(rec)
        Return 0
    End Function

    ''' <summary>
    ''' Adds a record. A call with a Replace parameter adds to the object's list, after dropping
    ''' the entries of the same load pattern when Replace is True; any other call takes the place
    ''' of the object's earlier call of the same function.
    ''' </summary>
    Private Sub Put(rec As Record)
        rec.Item = If(rec.Field("Name"), "")
        If rec.Collection <> "" AndAlso Not ItemsOf(rec.Collection).Contains(rec.Item, StringComparer.OrdinalIgnoreCase) Then ItemsOf(rec.Collection).Add(rec.Item)
        Dim same As List(Of Record) = Find(rec.Collection, rec.Item, rec.Method)
        Dim replace As String = rec.Field("Replace")
        If replace Is Nothing AndAlso same.Any() Then
            records(records.IndexOf(same(0))) = rec
            Return
        End If
        If String.Equals(replace, "True", StringComparison.OrdinalIgnoreCase) Then
            records.RemoveAll(Function(r) same.Contains(r) AndAlso r.Field("LoadPat") = rec.Field("LoadPat"))
        End If
        records.Add(rec)
    End Sub

    ''' <summary>
    ''' Answers GetX from what SetX stored (GetX_1 from SetX_1), filling each ByRef parameter from
    ''' the field of the same name. A getter with a NumberItems parameter returns every entry of
    ''' the object's list, one array element each. Returns 1 when nothing is stored.
    ''' </summary>
    Private Function Fetch(collection As String, item As String, x As String, ps() As ParameterInfo, args() As Object) As Object
        Dim entries As List(Of Record) = Stored(collection, item, x)
        If entries.Count = 0 Then Return 1
        Dim isList As Boolean = ps.Any(Function(p) p.Name = "NumberItems" AndAlso p.ParameterType.IsByRef)
        If Not isList Then entries = {entries.Last()}.ToList()
        For i As Integer = 1 To ps.Length - 1
            Dim type As Type = ps(i).ParameterType
            If Not type.IsByRef Then Continue For
            type = type.GetElementType()
            If Not isList Then
                Dim value As String = entries(0).Field(ps(i).Name)
                If value IsNot Nothing Then args(i) = ToType(value, type)
            ElseIf ps(i).Name = "NumberItems" Then
                args(i) = entries.Count
            Else
                Dim values As Array = Array.CreateInstance(type.GetElementType(), entries.Count)
                For k As Integer = 0 To entries.Count - 1
                    Dim value As String = FieldOrPart(entries(k), ps(i).Name)
                    If value Is Nothing AndAlso ps(i).Name.EndsWith("Name") Then value = item
                    If value IsNot Nothing Then values.SetValue(ToType(value, type.GetElementType()), k)
                Next
                args(i) = values
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' What GetX reads: the object's SetX records, else for some getters its Add record.
    ''' </summary>
    Private Function Stored(collection As String, item As String, x As String) As List(Of Record)
        Dim entries As List(Of Record) = Find(collection, item, "Set" & x)
        If entries.Count = 0 AndAlso readFromAdd.Contains(x) Then entries = Find(collection, item, Nothing).Where(Function(r) r.Method.StartsWith("Add")).ToList()
        Return entries
    End Function

    Private Function FieldOrPart(rec As Record, name As String) As String
        Dim value As String = rec.Field(name)
        If value IsNot Nothing Then Return value
        For Each vector In vectorParts
            Dim index As Integer = Array.IndexOf(vector.Value, name) Mod 6
            If index >= 0 AndAlso rec.Field(vector.Key) IsNot Nothing Then Return rec.Field(vector.Key).Split(";"c)(index)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A property's type follows from the Set function that defined it; a material's from
    ''' SetMaterial, its symmetry from the SetMP function that gave its mechanical data.
    ''' </summary>
    Private Function PropertyType(collection As String, item As String, ps() As ParameterInfo, args() As Object) As Object
        Dim own As List(Of Record) = Find(collection, item, Nothing)
        Dim found As Integer = 0
        If collection = "PropMaterial" Then
            Dim material As Record = own.FirstOrDefault(Function(r) r.Method = "SetMaterial")
            If material Is Nothing Then Return 1
            args(1) = ToType(material.Field("MatType"), ps(1).ParameterType.GetElementType())
            found = 1
        End If
        For Each rec In own
            Dim kind As String = Nothing
            If typeOfSet.TryGetValue(rec.Method.Substring(3).Split("_"c)(0), kind) Then
                args(found + 1) = ToType(kind, ps(found + 1).ParameterType.GetElementType())
                Return 0
            End If
        Next
        Return If(found = 1, 0, 1)
    End Function

    ''' <summary>
    ''' Whether an area object uses the area property.
    ''' </summary>
    Private Function Used(prop As String) As Boolean
        Return ItemsOf("AreaObj").Any(Function(area) String.Equals(Stored("AreaObj", area, "Property").LastOrDefault()?.Field("PropName"), prop, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' The local axes 1, 2 and 3 of a frame or area, in global terms. A frame's axis 1 runs from
    ''' its first point to its second, and axis 2 points up in the vertical plane through it (global
    ''' X for a vertical frame). An area's axis 3 is normal to the plane of its first three points,
    ''' and axis 1 is horizontal (global X for a horizontal area). Then axes 2 and 3, or 1 and 2,
    ''' turn by the local axis angle.
    ''' </summary>
    Private Function LocalAxes(collection As String, item As String) As Double()()
        Dim identity()() As Double = {New Double() {1, 0, 0}, New Double() {0, 1, 0}, New Double() {0, 0, 1}}
        If collection = "CoordSys" Then Return identity
        Dim add As Record = Find(collection, item, "AddByPoint").Last()
        Dim points() As String = If(collection = "FrameObj", {add.Field("Point1"), add.Field("Point2")}, add.Field("Point").Split(";"c))
        Dim p As List(Of Double()) = points.Select(Function(n) {"x", "y", "z"}.Select(Function(axis) CDbl(ToType(Find("PointObj", n, "AddCartesian").Last().Field(axis), GetType(Double)))).ToArray()).ToList()
        Dim angleRecord As Record = Find(collection, item, "SetLocalAxes").LastOrDefault()
        Dim angle As Double = If(angleRecord Is Nothing, 0, CDbl(ToType(angleRecord.Field("Ang"), GetType(Double)))) * Math.PI / 180
        Dim a(), b(), c() As Double
        If collection = "FrameObj" Then
            a = Unit(Minus(p(1), p(0)))
            b = If(Math.Abs(a(2)) > 0.999999, New Double() {1, 0, 0}, Unit(Minus(New Double() {0, 0, 1}, Scale(a, a(2)))))
            c = Cross(a, b)
            Return {a, Turn(b, c, angle), Turn(c, Scale(b, -1), angle)}
        End If
        c = Unit(Cross(Minus(p(1), p(0)), Minus(p(2), p(0))))
        a = If(Math.Abs(c(2)) > 0.999999, New Double() {1, 0, 0}, Unit(Cross(New Double() {0, 0, 1}, c)))
        b = Cross(c, a)
        Return {Turn(a, b, angle), Turn(b, Scale(a, -1), angle), c}
    End Function

    Private Shared Function Minus(u() As Double, v() As Double) As Double()
        Return {u(0) - v(0), u(1) - v(1), u(2) - v(2)}
    End Function

    Private Shared Function Scale(u() As Double, f As Double) As Double()
        Return {u(0) * f, u(1) * f, u(2) * f}
    End Function

    Private Shared Function Cross(u() As Double, v() As Double) As Double()
        Return {u(1) * v(2) - u(2) * v(1), u(2) * v(0) - u(0) * v(2), u(0) * v(1) - u(1) * v(0)}
    End Function

    Private Shared Function Unit(u() As Double) As Double()
        Return Scale(u, 1 / Math.Sqrt(u(0) * u(0) + u(1) * u(1) + u(2) * u(2)))
    End Function

    ''' <summary>
    ''' u turned by angle towards v, where v is u turned by a right angle.
    ''' </summary>
    Private Shared Function Turn(u() As Double, v() As Double, angle As Double) As Double()
        Return {u(0) * Math.Cos(angle) + v(0) * Math.Sin(angle), u(1) * Math.Cos(angle) + v(1) * Math.Sin(angle), u(2) * Math.Cos(angle) + v(2) * Math.Sin(angle)}
    End Function

    Private Function PresentUnits() As String
        Return If(If(Find("", "", "SetPresentUnits").LastOrDefault(), Find("", "", "InitializeNewModel").LastOrDefault())?.Field("Units"), "0")
    End Function

    ''' <summary>
    ''' g in the length unit of the present units, whose name reads force_length_temperature.
    ''' </summary>
    Private Function Gravity() As Double
        Select Case PresentUnits().Split("_"c).Skip(1).FirstOrDefault()
            Case "ft" : Return 32.174049
            Case "m" : Return 9.80665
            Case "cm" : Return 980.665
            Case "mm" : Return 9806.65
            Case Else : Return 386.08858
        End Select
    End Function

    ''' <summary>
    ''' Replays a model file. Returns 1 when there is no such file.
    ''' </summary>
    Private Function Open(path As String) As Integer
        If Not File.Exists(path) Then Return 1
        records.Clear()
        items.Clear()
        For Each line In File.ReadAllLines(path).Where(Function(l) l.Trim() <> "")
            Dim parts() As String = line.Split(ControlChars.Tab)
            Dim head() As String = parts(0).Split("."c)
            Dim rec As New Record With {.Collection = If(head.Length = 2, head(0), ""), .Method = head.Last()}
            For Each part In parts.Skip(1)
                Dim eq As Integer = part.IndexOf("="c)
                rec.Fields.Add(New KeyValuePair(Of String, String)(part.Substring(0, eq), part.Substring(eq + 1)))
            Next
            Put(rec)
        Next
        Return 0
    End Function

    Private Shared Function LineOf(rec As Record) As String
        Return If(rec.Collection = "", "", rec.Collection & ".") & rec.Method & String.Concat(rec.Fields.Select(Function(f) ControlChars.Tab & f.Key & "=" & f.Value))
    End Function

    Private Function Find(collection As String, item As String, method As String) As List(Of Record)
        Return records.Where(Function(r) r.Collection = collection AndAlso String.Equals(r.Item, item, StringComparison.OrdinalIgnoreCase) AndAlso (method Is Nothing OrElse r.Method = method)).ToList()
    End Function

    Private Function ItemsOf(collection As String) As List(Of String)
        If Not items.ContainsKey(collection) Then items(collection) = New List(Of String)
        Return items(collection)
    End Function

    ''' <summary>
    ''' A value as the model file writes it: numbers in invariant culture, enums by name, array
    ''' elements joined by ";".
    ''' </summary>
    Private Shared Function Text(value As Object) As String
        If value Is Nothing Then Return ""
        If TypeOf value Is Array AndAlso Not TypeOf value Is String Then Return String.Join(";", CType(value, Array).Cast(Of Object)().Select(AddressOf Text))
        If TypeOf value Is Double Then Return CDbl(value).ToString("R", CultureInfo.InvariantCulture)
        Return Convert.ToString(value, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' A value of the given type from its text (or a number from the store). Enums are read by
    ''' name or number, and booleans as True/False or a number.
    ''' </summary>
    Public Shared Function ToType(value As Object, type As Type) As Object
        If type.IsByRef Then type = type.GetElementType()
        If type Is GetType(String) OrElse type Is GetType(Object) Then Return Text(value)
        If type.IsArray Then
            Dim parts() As String = If(Text(value) = "", {}, Text(value).Split(";"c))
            Dim values As Array = Array.CreateInstance(type.GetElementType(), parts.Length)
            For i As Integer = 0 To parts.Length - 1
                values.SetValue(ToType(parts(i), type.GetElementType()), i)
            Next
            Return values
        End If
        Dim t As String = Text(value)
        Dim number As Double
        Dim flag As Boolean
        If Boolean.TryParse(t, flag) Then
            number = If(flag, 1, 0)
        ElseIf Not Double.TryParse(t, NumberStyles.Float, CultureInfo.InvariantCulture, number) AndAlso type.IsEnum Then
            Return [Enum].Parse(type, t, True)
        End If
        If type.IsEnum Then Return [Enum].ToObject(type, CLng(number))
        If type Is GetType(Boolean) Then Return number <> 0
        Return Convert.ChangeType(number, type, CultureInfo.InvariantCulture)
    End Function

End Class
