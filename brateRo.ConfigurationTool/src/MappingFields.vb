Imports brateRo.Common.Interfaces.Data

''' <summary>
''' Holds both field lists offered for mapping. Being SortedDictionary, each list keeps display
''' names in sorted order and allows each name only once.
''' </summary>
Public Class MappingFields
    Implements IMappingFields


    ''' <summary>
    ''' Both lists stay Nothing until set.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Gets or sets the internal fields. Should be a dictonary, with the first parameter 
    ''' being the name (which is shown in the application) and the Second parameter being 
    ''' the ID (wich is used to map fields).
    ''' </summary>
    ''' <value>The internal fields.</value>
    Public Property InternalFields As SortedDictionary(Of String, String) Implements IMappingFields.InternalFields

    ''' <summary>
    ''' Gets or sets the external fields. Should be a dictonary, with the first parameter 
    ''' being the name (which is shown in the application) and the Second parameter being 
    ''' the ID (wich is used to map fields).
    ''' </summary>
    ''' <value>The external fields.</value>
    Public Property ExternalFields As SortedDictionary(Of String, String) Implements IMappingFields.ExternalFields

End Class
