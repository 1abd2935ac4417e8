''' <summary>
''' <para> This Class Holds No Data - Just a Record to be Stored in the Legacy </para>
''' <para> Calibration Data Base File </para>
''' </summary>
''' <remarks></remarks>
Public Class clsCalDBRecord

#Region "Class Data Elements"
    ''' <summary>
    ''' The one command this record stands for. It is the same instance passed to New or
    ''' BrickCommand, so changes to it show through here.
    ''' </summary>
    Private _BrickCommands As clsMR330ModBusTalker.clsCommands
#End Region


#Region "Class Constructor"

    ''' <summary>
    ''' No check is made, so a record may hold Nothing.
    ''' </summary>
    Public Sub New(ByVal CMD As clsMR330ModBusTalker.clsCommands)
        _BrickCommands = CMD
    End Sub

#End Region


#Region "Class Get Set Functions"

    ''' <summary>
    ''' <para> Get a Commands in the *.CAL File </para>
    ''' <para> Properties(Commands) </para>
    ''' <para> Get a Command in a Calibration File </para>
    ''' </summary>
    ''' <value> MR330 Commands from List</value>
    ''' <returns> One MR330 Commands List Item</returns>
    ''' <remarks>Excludes non Cailibration Commands</remarks>
    Public Property BrickCommand() As clsMR330ModBusTalker.clsCommands
        Set(ByVal value As clsMR330ModBusTalker.clsCommands)
            ' Replaces the held command with no validation.
            Me._BrickCommands = value
        End Set
        Get
            Return Me._BrickCommands
        End Get
    End Property

#End Region

End Class
