Partial Class Formparamprop

    ''' <summary>
    ''' The appearance of one screen (one row of List3) as loadapparence reads it from the ini file and
    ''' the save writes it back: colours of the form, its title lines and its input zones, its image and bold font.
    ''' </summary>
    Private Structure type_prop
        Dim couleurl1 As String
        Dim couleurl2 As String
        Dim couleurfond As String
        Dim couleurfont As String
        Dim couleurfondzs As String
        Dim couleurfontzs As String
        Dim typeimage As Short
        Dim boldfont As Boolean
        Dim pathimage As String
    End Structure
End Class
