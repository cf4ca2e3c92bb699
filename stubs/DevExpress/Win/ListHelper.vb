' Stand-in for DevExpress DevExpress.Utils (internal helper of the WinForms stand-ins): reads a data source (IList / IListSource) and property paths on its items.
Imports System.Collections
Imports System.ComponentModel

Namespace DevExpress.Utils

    Friend Module ListHelper

        ''' <summary>The items of an IListSource (GetList), an IList or any IEnumerable; Nothing gives an empty list.</summary>
        Public Function GetItems(dataSource As Object) As IList
            If dataSource Is Nothing Then Return New ArrayList()
            If TypeOf dataSource Is IListSource Then Return GetItems(DirectCast(dataSource, IListSource).GetList())
            If TypeOf dataSource Is IList Then Return DirectCast(dataSource, IList)
            If TypeOf dataSource Is IEnumerable Then Return New ArrayList(DirectCast(dataSource, IEnumerable).Cast(Of Object)().ToArray())
            Return New ArrayList()
        End Function

        ''' <summary>Value of a dotted property path ("Osoba.MenoPriezvisko") on obj; Nothing when a step is missing or Nothing.</summary>
        Public Function GetPathValue(obj As Object, path As String) As Object
            If String.IsNullOrEmpty(path) Then Return obj
            Dim cur = obj
            For Each part In path.Split("."c)
                If cur Is Nothing OrElse TypeOf cur Is DBNull Then Return Nothing
                Dim pd = TypeDescriptor.GetProperties(cur).Find(part, True)
                If pd Is Nothing Then Return Nothing
                cur = pd.GetValue(cur)
            Next
            Return If(TypeOf cur Is DBNull, Nothing, cur)
        End Function

        ''' <summary>True when the dotted path names properties of the list's item type (found from ITypedList, the first item or IList(Of T)).</summary>
        Public Function PathExists(list As IList, path As String) As Boolean
            If String.IsNullOrEmpty(path) Then Return False
            Dim props As PropertyDescriptorCollection = Nothing
            If TypeOf list Is ITypedList Then
                props = DirectCast(list, ITypedList).GetItemProperties(Nothing)
            ElseIf list.Count > 0 AndAlso list(0) IsNot Nothing Then
                props = TypeDescriptor.GetProperties(list(0))
            Else
                Dim gi = list.GetType().GetInterfaces().FirstOrDefault(Function(t) t.IsGenericType AndAlso t.GetGenericTypeDefinition() Is GetType(IList(Of )))
                If gi Is Nothing Then Return True
                props = TypeDescriptor.GetProperties(gi.GetGenericArguments()(0))
            End If
            For Each part In path.Split("."c)
                If props Is Nothing Then Return False
                Dim pd = props.Find(part, True)
                If pd Is Nothing Then Return False
                props = TypeDescriptor.GetProperties(pd.PropertyType)
            Next
            Return True
        End Function

        ''' <summary>Equal values, also when one is an enum or another numeric type of the same number.</summary>
        Public Function SameValue(a As Object, b As Object) As Boolean
            If TypeOf a Is DBNull Then a = Nothing
            If TypeOf b Is DBNull Then b = Nothing
            If a Is Nothing OrElse b Is Nothing Then Return a Is Nothing AndAlso b Is Nothing
            If a.Equals(b) Then Return True
            If IsNumber(a) AndAlso IsNumber(b) Then Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            Return False
        End Function

        Private Function IsNumber(v As Object) As Boolean
            If v.GetType().IsEnum Then Return True
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single, TypeCode.SByte, TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64
                    Return True
            End Select
            Return False
        End Function

    End Module

End Namespace
