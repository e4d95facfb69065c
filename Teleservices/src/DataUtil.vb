' Saves the public instance fields of a class to a flat binary file and reads them back, using
' reflection. sauverStructToFile walks the fields and hands each scalar or array element to
' sauverChampToFile. ReadStructFromFile walks the same GetFields list and fills a new instance
' through ReadValue, so the bytes only line up if both sides see the same fields in the same
' order. Strings take their byte width from VBFixedString and arrays their extent from
' VBFixedArray. getChampStruct reads one fixed string from a reader the caller has already
' positioned.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Reflection

Module DataUtil

    ' Permet d'enregistrer un champ structure dans un fichier
    Public Sub sauverChampToFile(ByRef bw As BinaryWriter, ByRef fi As FieldInfo, elementValue As Object, elementType As Type)
        ' Il faut écrire
        If elementType Is GetType(String) Then
            ' The attribute is looked up on the field, so for a string array fi is the array field
            ' and its VBFixedString width applies to every element; a string with no such
            ' attribute writes no bytes, which matches the zero-length read in ReadValue.
            Dim attribute = fi.GetCustomAttribute(GetType(VBFixedStringAttribute))
            If attribute IsNot Nothing Then
                Dim stringLength = DirectCast(attribute, VBFixedStringAttribute).Length
                Dim strValue = If(elementValue Is Nothing, "", elementValue.ToString())
                ' Padding and then cutting gives exactly stringLength bytes. With length 5,
                ' "AB" becomes "AB   " and "ABCDEFG" becomes "ABCDE".
                Dim bytes = System.Text.Encoding.Default.GetBytes(New String(" "c, stringLength))
                Dim strBytes = System.Text.Encoding.Default.GetBytes(strValue)
                Array.Copy(strBytes, bytes, Math.Min(strBytes.Length, bytes.Length))
                bw.Write(bytes)
            End If
        ElseIf elementType Is GetType(Short) Then
            ' A missing value is written as zero so the record keeps its fixed size; BinaryWriter
            ' writes 2 bytes for Short, 4 for Integer, 8 for Long and Double, and 1 for Boolean.
            bw.Write(If(elementValue Is Nothing, CType(0, Short), CShort(elementValue)))
        ElseIf elementType Is GetType(Integer) Then
            bw.Write(If(elementValue Is Nothing, 0, CInt(elementValue)))
        ElseIf elementType Is GetType(Long) Then
            bw.Write(If(elementValue Is Nothing, CLng(0), CLng(elementValue)))
        ElseIf elementType Is GetType(Double) Then
            bw.Write(If(elementValue Is Nothing, 0.0, CDbl(elementValue)))
        ElseIf elementType Is GetType(Boolean) Then
            ' Types not listed here, such as Date or Single, write nothing, whereas ReadValue
            ' throws on them.
            bw.Write(If(elementValue Is Nothing, False, CBool(elementValue)))
        End If
    End Sub

    ' Ecrit une structure dans un fichier en passant par la methode Reflection.
    Public Sub sauverStructToFile(Of T As Class)(filePath As String, obj As T)
        Dim objType As Type = GetType(T)
        Using fs As New FileStream(filePath, FileMode.Create, FileAccess.Write)
            Using bw As New BinaryWriter(fs, System.Text.Encoding.Default)

                Dim fields As FieldInfo() = GetType(T).GetFields(BindingFlags.Instance Or BindingFlags.Public)

                For Each fi As FieldInfo In fields
                    Dim elementValue = fi.GetValue(obj)
                    Dim isFixedArray = TryCast(fi.GetCustomAttribute(GetType(VBFixedArrayAttribute)), VBFixedArrayAttribute)

                    If isFixedArray Is Nothing Then
                        ' ** Gestion des types simples **
                        sauverChampToFile(bw, fi, elementValue, fi.FieldType)
                    Else
                        ' ** Gestion des tableaux fixes (1D ou 2D) **
                        Dim arrayValue As Array = TryCast(elementValue, Array)
                        Dim elementType As Type = fi.FieldType.GetElementType()

                        ' VBFixedArray bounds are upper bounds, so Bounds(0) = 4 gives five
                        ' elements, indices 0 to 4.
                        If isFixedArray.Bounds.Length = 1 Then
                            ' Tableau 1D
                            For i As Integer = 0 To isFixedArray.Bounds(0)
                                ' Absent slots are padded: with bound 4 and a three-element array,
                                ' indices 3 and 4 go out as Nothing and become zero or spaces. The
                                ' record length therefore never depends on the actual array.
                                Dim element As Object = If(arrayValue IsNot Nothing AndAlso i <= arrayValue.Length - 1, arrayValue.GetValue(i), Nothing)
                                sauverChampToFile(bw, fi, element, elementType)
                            Next
                        Else
                            ' Tableau 2D
                            For i As Integer = 0 To isFixedArray.Bounds(0)
                                For j As Integer = 0 To isFixedArray.Bounds(1)
                                    ' The elements are written row by row with j varying fastest,
                                    ' so bounds (1, 2) give the order (0,0), (0,1), (0,2), (1,0)
                                    ' and so on; the reader uses the same nesting.
                                    Dim element As Object = If(arrayValue IsNot Nothing AndAlso i <= arrayValue.GetUpperBound(0) AndAlso j <= arrayValue.GetUpperBound(1), arrayValue.GetValue(i, j), Nothing)
                                    sauverChampToFile(bw, fi, element, elementType)
                                Next
                            Next
                        End If
                    End If
                Next
            End Using
        End Using
    End Sub


    ' Retourne un objet structure d'un type passé en parametre à partir d'un fichier passé en parametre
    Public Function ReadStructFromFile(Of T As Class)(filePath As String) As T
        Try
            Dim structType As Type = GetType(T)
            ' CreateInstance needs a public parameterless constructor, and every public instance
            ' field is then overwritten from the file.
            Dim result As T = Activator.CreateInstance(structType)

            Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                Using br As New BinaryReader(fs, System.Text.Encoding.ASCII)

                    Dim fields As FieldInfo() = structType.GetFields(BindingFlags.Instance Or BindingFlags.Public)

                    For Each fi In fields
                        Dim isFixedArray = TryCast(fi.GetCustomAttribute(GetType(VBFixedArrayAttribute)), VBFixedArrayAttribute)

                        If isFixedArray IsNot Nothing Then

                            Dim elementType = fi.FieldType.GetElementType()

                            ' ** cas 1D ou 2D **
                            If isFixedArray.Bounds.Length = 1 Then
                                ' ** Tableau à 1 dimension **
                                Dim array As Array = Array.CreateInstance(elementType, isFixedArray.Bounds(0) + 1)

                                For i As Integer = 0 To isFixedArray.Bounds(0)
                                    array.SetValue(ReadValue(br, elementType, fi), i) ' Lire l'élément dans le fichier
                                Next
                                ' A freshly built array replaces whatever the constructor put in
                                ' the field.
                                fi.SetValue(result, array)
                            ElseIf isFixedArray.Bounds.Length = 2 Then
                                ' ** Tableau à 2 dimensions **
                                Dim array As Array = Array.CreateInstance(elementType, isFixedArray.Bounds(0) + 1, isFixedArray.Bounds(1) + 1)

                                For i As Integer = 0 To isFixedArray.Bounds(0)
                                    For j As Integer = 0 To isFixedArray.Bounds(1)
                                        array.SetValue(ReadValue(br, elementType, fi), i, j) ' Lire l'élément dans le fichier
                                    Next
                                Next
                                fi.SetValue(result, array)
                            Else
                                Throw New NotSupportedException("Plus de 2 dimensions non supportées.")
                            End If
                        Else
                            ' Champ non tableau (simple)
                            fi.SetValue(result, ReadValue(br, fi.FieldType, fi))
                        End If
                    Next
                End Using
            End Using

            Return result

        Catch ex As Exception
            ' Any failure returns Nothing instead of throwing, so callers must test the result.
            ' This includes a missing file, a file too short for a numeric read
            ' (EndOfStreamException) and an unsupported field type.
            Return Nothing
        End Try
    End Function

    Private Function ReadValue(br As BinaryReader, valueType As Type, fi As FieldInfo) As Object
        If valueType Is GetType(String) Then
            Dim customAttributes = TryCast(fi.GetCustomAttribute(GetType(VBFixedStringAttribute)), VBFixedStringAttribute)

            ' On lit la bonne longueur pour une chaine de caractere
            Dim length = If(customAttributes IsNot Nothing, customAttributes.Length, 0)
            Dim loadedBytes = br.ReadBytes(length)
            ' TrimEnd strips the padding added on save, so "AB   " comes back as "AB"; spaces that
            ' ended the original value are lost as well.
            Return (System.Text.Encoding.Default.GetString(loadedBytes)).TrimEnd

        ElseIf valueType Is GetType(Short) Then
            Return br.ReadInt16()
        ElseIf valueType Is GetType(Integer) Then
            Return br.ReadInt32()
        ElseIf valueType Is GetType(Long) Then
            Return br.ReadInt64()
        ElseIf valueType Is GetType(Double) Then
            Return br.ReadDouble()
        ElseIf valueType Is GetType(Boolean) Then
            Return br.ReadBoolean()
        Else
            ' Reaching this branch aborts the whole read, and ReadStructFromFile turns it into
            ' Nothing.
            Throw New NotSupportedException("Type non pris en charge à la lecture : " & valueType.Name)
        End If
    End Function


    ' Lis en memoire un champ d'une structure depuis un fichier
    Public Function getChampStruct(ByRef br As BinaryReader, t As Type, nomChamp As String) As String
        ' On lit la bonne longueur pour une chaine de caractere
        Dim attributes As Object() = t.GetField(nomChamp).GetCustomAttributes(GetType(VBFixedStringAttribute), False)
        ' If the type has no public field with this name, GetField returns Nothing and the call on
        ' the line before throws.
        Dim length As Integer = If(attributes.Length > 0, DirectCast(attributes(0), VBFixedStringAttribute).Length, 0)
        ' Unlike ReadValue, this trims both ends; it consumes exactly length bytes from the
        ' current position, so the caller must have placed the stream at that field's offset.
        getChampStruct = System.Text.Encoding.Default.GetString(br.ReadBytes(length)).Trim()
    End Function
End Module
