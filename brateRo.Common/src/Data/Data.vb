' Holds the plain data types used to describe field changes and to translate field values between
' an internal and an external system during synchronization. ItemHistory records one field's old
' and new value with a timestamp. FieldMapItem ties an internal field name to an external one. For
' lookup-style fields and the "User" type, it converts a value in either direction by scanning its
' list of MapItem pairs, and it passes other field types through unchanged. MapItem is one such
' internal/external value pair and stays mutable after construction.
Option Strict On
Option Explicit On
Imports brateRo.Common.Sharp
Imports brateRo.Common.Interfaces.Data
Namespace Data

    Public Class ItemHistory
        Implements IItemHistory
        Public Property FieldName As String Implements IItemHistory.FieldName

        Public Property OldValue As String Implements IItemHistory.OldValue

        Public Property NewValue As String Implements IItemHistory.NewValue

        Public Property DateCreated As DateTimeOffset Implements IItemHistory.DateCreated
    End Class
    Public Class FieldMapItem

        ''' <summary>
        ''' Stored by reference, and ReadOnly only stops reassignment. Anyone holding the list, or
        ''' reading it back through LookUps, can still add or remove pairs and so change later
        ''' lookups.
        ''' </summary>
        Private ReadOnly m_lstLookUps As List(Of MapItem)
        Private ReadOnly m_strInternalFieldName As String
        Private ReadOnly m_strExternalFieldName As String
        Private ReadOnly m_strFieldType As String

        Public Sub New(ByVal internalFieldName As String, ByVal externalFieldName As String, ByVal fieldType As String, ByVal lookUps As List(Of MapItem))
            m_strInternalFieldName = internalFieldName
            m_strExternalFieldName = externalFieldName
            m_strFieldType = fieldType
            m_lstLookUps = lookUps
        End Sub

        ''' <summary>
        ''' Returns a list because several pairs may share the same source value. Every match is
        ''' returned in list order, and no match gives an empty list rather than Nothing. Example:
        ''' with pairs (High, P1) and (high, P0), direction ToExternal and value HIGH give P1 then
        ''' P0.
        ''' </summary>
        Public Function GetFieldValueLookupMapping(lookUpsValue As String, syncDirection As String) As List(Of String)
            Dim listReturn As New List(Of String)
            ' Only lookup types and the exact, case-sensitive type "User" go through the mapping
            ' table.
            If (Interfaces.Constants.FieldType.IsLookupType(m_strFieldType) Or (m_strFieldType = "User")) Then
                'is it a dropdown?
                If (m_lstLookUps.Count = 0) Then
                    ' An empty table for a lookup field is treated as a configuration error that
                    ' stops the whole run, not as a value with no mapping.
                    Throw New Exception(String.Format("No lookup values were found for the mapping entry. ZALNETIA field: '{0}', JIRA field: '{1}', Field type: '{2}'. Please review your mapping settings and correct them. Synchronization cannot be continued.", m_strInternalFieldName, m_strExternalFieldName, m_strFieldType))
                Else
                    ' The direction is matched exactly and case-sensitively, so "toexternal" falls
                    ' to Case Else.
                    Select Case (syncDirection)
                        Case "ToExternal"
                            Dim item As MapItem
                            For Each item In m_lstLookUps
                                ' Values are compared ignoring case under invariant culture rules.
                                ' A Nothing value matches only pairs whose value on that side is
                                ' also Nothing.
                                If (String.Equals(item.InternalFieldValue, lookUpsValue, StringComparison.InvariantCultureIgnoreCase)) Then
                                    listReturn.Add(item.ExternalFieldValue)
                                End If
                            Next
                            Return listReturn
                        Case "ToInternal"
                            Dim item As MapItem
                            For Each item In m_lstLookUps
                                If (String.Equals(item.ExternalFieldValue, lookUpsValue, StringComparison.InvariantCultureIgnoreCase)) Then
                                    listReturn.Add(item.InternalFieldValue)
                                End If
                            Next
                            Return listReturn
                        Case Else
                            ' Unknown directions return Nothing, unlike an unmatched value, so
                            ' callers must tell the two results apart.
                            Return Nothing
                    End Select
                End If
            Else
                'it is not a dropdown, no mapping is necessary...use the current value
                Return New List(Of String)(New String() {lookUpsValue})
            End If
        End Function

        Public ReadOnly Property LookUps() As List(Of MapItem)
            Get
                Return m_lstLookUps
            End Get
        End Property

        Public ReadOnly Property InternalFieldName() As String
            Get
                Return m_strInternalFieldName
            End Get
        End Property

        Public ReadOnly Property ExternalFieldName() As String
            Get
                Return m_strExternalFieldName
            End Get
        End Property

        Public ReadOnly Property FieldType() As String
            Get
                Return m_strFieldType
            End Get
        End Property


    End Class

    Public Class MapItem

        Private m_strInternalFieldValue As String
        Private m_strExternalFieldValue As String

        Public Sub New(ByVal InternalFieldValue As String, ByVal ExternalFieldValue As String)
            m_strInternalFieldValue = InternalFieldValue
            m_strExternalFieldValue = ExternalFieldValue
        End Sub

        Public Property InternalFieldValue() As String
            Get
                Return m_strInternalFieldValue
            End Get
            Set(ByVal value As String)
                m_strInternalFieldValue = value
            End Set
        End Property

        Public Property ExternalFieldValue() As String
            Get
                Return m_strExternalFieldValue
            End Get
            Set(ByVal value As String)
                m_strExternalFieldValue = value
            End Set
        End Property

    End Class

End Namespace
