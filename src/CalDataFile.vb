''' <summary>
''' <para> This Class keeps a Local Cailibration Taken from an MR-330 Unit. </para>
''' <para> The List Stored in a Local Variable So that Adjustments Can Be </para>
''' <para> Made to the List Before Writing to the MR-330 Unit. </para>
'''
''' <para> The Contents of the List Are the Physical Parameters that an </para>
''' <para> MR-330 Unit Needs to Qualify </para>
''' </summary>
''' <remarks></remarks>
Public Class clsCalDataFile

#Region "Class Data Elements"
    ''' <summary> Local Calibration Data Record </summary>
    Private _CalList As System.Collections.ObjectModel.ObservableCollection(Of clsCalDBRecord)
#End Region


#Region "Class Constructor"

    Public Sub New()
        ' The list starts empty, so CalList is never Nothing unless the setter is given Nothing.
        Me._CalList = New System.Collections.ObjectModel.ObservableCollection(Of clsCalDBRecord)
    End Sub

#End Region


#Region "Class Get Set Functions"

    ''' <summary>
    ''' <para> Cailibration Data </para>
    ''' <para> Properties() </para>
    ''' <para> This Property Holds Physical Data of an MR-330 Unit </para>
    '''
    ''' </summary>
    ''' <value> Cailibration List</value>
    ''' <returns> Cailibration List</returns>
    ''' <remarks>Excludes non Cailibration Commands</remarks>
    Public Property CalList() As System.Collections.ObjectModel.ObservableCollection(Of clsCalDBRecord)
        Set(ByVal value As System.Collections.ObjectModel.ObservableCollection(Of clsCalDBRecord))
            ' Swaps the whole collection. Handlers attached to the old collection's
            ' CollectionChanged will not see changes to the new one.
            Me._CalList = value
        End Set
        Get
            ' Returns the live collection. Adding or removing through it edits this object's list
            ' and raises CollectionChanged.
            Return Me._CalList
        End Get
    End Property

#End Region


End Class
