Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Collections.Generic
Imports System.Linq
Imports System.Collections
Imports System.IO
Imports System.Globalization

Namespace DRALAVIA
''' <summary>
''' Keyed store of clsFCCData entries, numbered ones plus at most one under "Base", with a Dirty
''' flag set by changes and binary save and load of the entries.
''' </summary>
<Serializable()>
Public Class colFCCData
    Implements IEnumerable, ISerializable

    ''' <summary>
    ''' Keys are "1", "2" and so on from Add, plus "Base" for the entry whose ServiceType is "Base".
    ''' </summary>
    Private mcol As Dictionary(Of String, clsFCCData)
    Private mvarDirty As Boolean
    Private mvarIsReadOnly As Boolean
    ''' <summary>
    ''' Not written by serialization; Read_TV_Data fills it from the file's last write time.
    ''' </summary>
    <NonSerialized()>
    Private mvar_dteUpdatedDate As DateTime   'Date & Time when File was last updated.

    Public Sub New()
        mcol = New Dictionary(Of String, clsFCCData)
    End Sub

    ''' <param name="FCCEntry"></param>
    ''' <returns>Returns the added clsFCCData object</returns>
    Public Function Add(ByVal FCCEntry As clsFCCData) As clsFCCData

        Dim iKey As Integer

        'set the properties passed into the method; a key freed by Remove may leave Count + 1 in use
        iKey = mcol.Count + 1
        ' Probes upward for a free key: with "1", "2", "3" stored and "2" removed, Count is 2, so
        ' "3" is tried, found taken, and "4" is used.
        Do While mcol.ContainsKey(iKey.ToString(CultureInfo.InvariantCulture))
            iKey += 1
        Loop
        ' KeyIndex gets the probed number even for a Base entry, which is stored under "Base"
        ' instead.
        FCCEntry.KeyIndex = iKey
        If FCCEntry.ServiceType = "Base" Then
            ' Dictionary.Add throws ArgumentException if a Base entry is already stored, so later
            ' Base changes go through Add_Base_Entry.
            mcol.Add("Base", FCCEntry)
        Else
            mcol.Add(iKey.ToString(CultureInfo.InvariantCulture), FCCEntry)
        End If
        mvarDirty = True
        Add = FCCEntry

    End Function

    Public Function ToList() As List(Of clsFCCData)
        Return mcol.Values.ToList
    End Function

    ''' <summary>
    ''' Updates the stored Base entry in place, or creates and stores one, so repeated calls keep a
    ''' single Base entry.
    ''' </summary>
    Public Function Add_Base_Entry(Description As String, Base_Lat As Double, Base_Long As Double, Data_Date As String) As clsFCCData

        Dim TheEntry As New clsFCCData
        Dim blnNewEntry = False
        ' TryGetValue replaces TheEntry with the stored entry, or with Nothing when "Base" is
        ' absent.
        mcol.TryGetValue("Base", TheEntry)
        If TheEntry Is Nothing Then
            TheEntry = New clsFCCData
            blnNewEntry = True
        End If

        TheEntry.City = Description
        TheEntry.Latitude = Base_Lat
        TheEntry.Longitude = Base_Long
        TheEntry.FAC_Status_Date = Data_Date
        TheEntry.ServiceType = "Base"

        If blnNewEntry Then mcol.Add("Base", TheEntry)
        mvarDirty = True
        Add_Base_Entry = TheEntry

    End Function

    ''' <summary>
    ''' Returns Nothing for an absent key instead of throwing.
    ''' </summary>
    Default Public ReadOnly Property Item(Key As String) As clsFCCData
        Get

            Try
                Item = mcol(Key)
            Catch ex As KeyNotFoundException
                Item = Nothing
                Exit Property
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Looks up the text of Index, so it reaches only numbered entries, never "Base", and throws
    ''' KeyNotFoundException for an absent number.
    ''' </summary>
    Default Public ReadOnly Property Item(Index As Integer) As clsFCCData
        Get

            Item = mcol(CStr(Index))
        End Get
    End Property

    Public Property Dirty() As Boolean
        Get

            Dirty = mvarDirty
        End Get
        Set(ByVal Value As Boolean)

            mvarDirty = Value
        End Set
    End Property


    Public Sub Remove(Index As Integer)

        mcol.Remove(CStr(Index))
    End Sub


    Public ReadOnly Property Count() As Integer
        Get

            Count = mcol.Count
        End Get
    End Property


    Public Sub Clear()

        mcol.Clear()
        mvarDirty = True

    End Sub


    ''' <summary>
    ''' Yields KeyValuePair(Of String, clsFCCData) items, not bare entries; ToList gives the entries
    ''' alone.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator

        GetEnumerator = mcol.GetEnumerator

    End Function

    ''' <summary>
    ''' Adds no values to info and sets only the type, that of the inner dictionary.
    ''' </summary>
    Public Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData
        info.SetType(mcol.GetType)
    End Sub

    Public Sub Write_Data(FileName As String)


        If FileName = "" Then
            Return
        End If

        ' Saves an ArrayList of the entries alone, without keys, Dirty or the date;
        ' FileMode.Create replaces any existing file.
        Dim pListData As New ArrayList(mcol.Values)
        Dim fs As New FileStream(FileName, FileMode.Create, FileAccess.Write)
        Dim formatter As New BinaryFormatter
        Try
            formatter.Serialize(fs, pListData)
        Catch e As SerializationException
            Console.WriteLine("Failed to serialize. Reason: " & e.Message)
            Throw
        Finally
            fs.Close()
        End Try
    End Sub

    Public Shared Function Read_TV_Data(Filename As String) As colFCCData


        Dim TheEntry As New clsFCCData
        Dim TV_Returned As New colFCCData
        Dim TVS_Read As New ArrayList
        Dim TheObject As New Object


        'Read the data from file
        If Not File.Exists(Filename) Then
            Return Nothing
        End If

        Dim fs As New FileStream(Filename, FileMode.Open, FileAccess.Read)
        Dim formatter As New BinaryFormatter With {.Binder = New DRALAVIAClassBinder}
        Try
            TVS_Read = CType(formatter.Deserialize(fs), ArrayList)
        Catch e As SerializationException
            ' Reading then goes on with the empty ArrayList, so a file that fails to load yields
            ' an empty collection rather than Nothing.
            MsgBox("Failed to deserialize the data file." & Chr(13) & Chr(10) _
               & "Reason: " & e.Message & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
               & "This is normally caused by opening a file that was saved with a newer version of DRALAVIA than the one currently being used." & Chr(13) & Chr(10) _
               & Chr(13) & Chr(10) & "Please use Help / Check for Updates to see if a newer version of DRALAVIA is available for download or contact support@vendor.example for more information.")
        Finally
            fs.Close()
        End Try

        'Build the colTV object to return
        For Each TheObject In TVS_Read
            ' Keeps only objects whose type is exactly clsFCCData; re-adding through Add assigns
            ' keys afresh from 1 in list order, puts a Base entry back under "Base", and leaves
            ' Dirty True.
            If TheObject.GetType Is TheEntry.GetType Then
                TV_Returned.Add(CType(TheObject, clsFCCData))
            End If
        Next
        TV_Returned.DateLastUpdated = File.GetLastWriteTime(Filename)
        Read_TV_Data = TV_Returned
    End Function


    Public Property DateLastUpdated() As DateTime
        Get
            DateLastUpdated = mvar_dteUpdatedDate
        End Get
        Set(ByVal Value As DateTime)
            mvar_dteUpdatedDate = Value
        End Set
    End Property

End Class
End Namespace
