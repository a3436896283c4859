' Keeps one person's birth date, gender, split name, row id, folder, description and alerter flag,
' and derives a sun sign, an age and a Numerology.Numbers view from them. Once bound, the setters
' that write send an UPDATE for their column to the Profiles table through OleExecuteNoQuery on
' v_dbCon, picking the row by the current ID. The value constructors fill fields while unbound and
' bind at the end, so building a profile from stored values writes nothing back. Folder changes
' also raise FolderChanged after their update.
Imports Valmelor.Functions.DB
Imports Valmelor.Numerology
Imports Valmelor.Astrology

Namespace Bio
<Serializable()> _
Friend Class Profile
    Private _birthdate As DateTime
    Private _gender As Gender
    Private _firstname, _lastname As String
    Private _id, _folder As Long
    Private _description As String
    Private _alertervisible As Boolean
    ''' <summary>
    ''' Kept False during construction so setters such as FullName do not write. The constructors
    ''' that take a profile's values set it True at the end, so later changes are saved.
    ''' </summary>
    Private _dbbound As Boolean = False

    Friend Sub New()
        _dbbound = False
        ' Day and month are both 1, so this date text reads the same whether the culture puts the
        ' day or the month first.
        _birthdate = CDate("1/1/1950")
        _gender = Gender.Male
        _firstname = "John"
        _lastname = "Doe"
        ' This placeholder stands for no stored row, so it stays unbound and its setters write
        ' nothing.
        _id = 1
        _folder = 1
        _description = "No description."
        _dbbound = False
    End Sub

    Friend Sub New(ByVal vBirthDate As DateTime, _
                   ByVal vGender As Gender, _
                   ByVal vFullName As String, _
                   ByVal vid As Long, _
                   ByVal vfolder As Long)
        _dbbound = False
        _birthdate = vBirthDate
        _gender = vGender
        ' Goes through the FullName setter so the name is split; it runs while unbound and before
        ' _id is set, so no UPDATE is sent for a row id that is not yet known.
        FullName = vFullName
        _id = vid
        _folder = vfolder
        ' Binding last means only changes made after construction reach the database.
        _dbbound = True
    End Sub

    Friend Sub New(ByVal vBirthDate As DateTime, _
                   ByVal vGender As Gender, _
                   ByVal vFullName As String, _
                   ByVal vDesc As String, _
                   ByVal vid As Long, _
                   ByVal vfolder As Long, _
                   ByVal vAlerterVisible As Boolean)
        _dbbound = False
        _birthdate = vBirthDate
        _gender = vGender
        ' Only the name goes through a setter; the other values are stored straight into fields.
        FullName = vFullName
        _description = vDesc
        _id = vid
        _folder = vfolder
        _alertervisible = vAlerterVisible
        _dbbound = True
    End Sub

    Friend ReadOnly Property Numbers() As Numerology.Numbers
        Get
            ' A new Numbers object is made on each read; it holds this profile, so its results
            ' follow the profile's current date and name.
            Return New Numerology.Numbers(Me)
        End Get
    End Property

    Friend Event FolderChanged()

    Friend ReadOnly Property SunZodiacSign() As SunZodiacSign
        Get
            ' Calculate based on birthday.
            Dim lBirthDateCode As Integer
            Dim lSunSign As SunZodiacSign

            ' The month times 100 plus the day gives a sortable code, e.g. 15 August gives 815,
            ' which falls in the 723 to 821 branch and looks up the sign starting at code 723.
            lBirthDateCode = BirthDate.Month * 100 + BirthDate.Day

            If lBirthDateCode >= 121 And lBirthDateCode <= 219 Then
                Return vSunZodiacSigns.GetByStartCode(121)
            ElseIf lBirthDateCode >= 220 And lBirthDateCode <= 320 Then
                Return vSunZodiacSigns.GetByStartCode(220)
            ElseIf lBirthDateCode >= 321 And lBirthDateCode <= 420 Then
                Return vSunZodiacSigns.GetByStartCode(321)
            ElseIf lBirthDateCode >= 421 And lBirthDateCode <= 521 Then
                Return vSunZodiacSigns.GetByStartCode(421)
            ElseIf lBirthDateCode >= 522 And lBirthDateCode <= 621 Then
                Return vSunZodiacSigns.GetByStartCode(522)
            ElseIf lBirthDateCode >= 622 And lBirthDateCode <= 722 Then
                Return vSunZodiacSigns.GetByStartCode(622)
            ElseIf lBirthDateCode >= 723 And lBirthDateCode <= 821 Then
                Return vSunZodiacSigns.GetByStartCode(723)
            ElseIf lBirthDateCode >= 822 And lBirthDateCode <= 923 Then
                Return vSunZodiacSigns.GetByStartCode(822)
            ElseIf lBirthDateCode >= 924 And lBirthDateCode <= 1023 Then
                Return vSunZodiacSigns.GetByStartCode(924)
            ElseIf lBirthDateCode >= 1024 And lBirthDateCode <= 1122 Then
                Return vSunZodiacSigns.GetByStartCode(1024)
            ElseIf lBirthDateCode >= 1123 And lBirthDateCode <= 1222 Then
                Return vSunZodiacSigns.GetByStartCode(1123)
            ElseIf (lBirthDateCode >= 1223 And lBirthDateCode <= 1231) Or (lBirthDateCode >= 101 And lBirthDateCode <= 120) Then
                Return vSunZodiacSigns.GetByStartCode(1223)
            End If
            Return lSunSign
        End Get
    End Property

    Friend Property BirthDate() As DateTime
        Get
            Return _birthdate
        End Get
        Set(ByVal Value As DateTime)
            _birthdate = Value
            ' In a custom .NET format the slash is replaced by the current culture's date
            ' separator, so the text sent depends on the machine's culture settings.
            If _dbbound Then OleExecuteNoQuery(v_dbCon, "UPDATE Profiles SET [BirthDate]='" & Value.ToString("dd/MM/yyyy HH:mm:ss") & "' WHERE [id]=" & ID)
        End Set
    End Property

    Friend Property Gender() As Gender
        Get
            Return _gender
        End Get
        Set(ByVal Value As Gender)
            _gender = Value
            ' The enum's numeric value is stored.
            If _dbbound Then OleExecuteNoQuery(v_dbCon, "UPDATE Profiles SET [Gender]=" & CInt(Value) & " WHERE [id]=" & ID)
        End Set
    End Property

    Friend Property FirstName() As String
        Get
            Return _firstname
        End Get
        Set(ByVal Value As String)
            _firstname = Value
            ' First and last name share one Name column, so each of these setters rewrites it from
            ' both fields, doubling single quotes so the text stays inside the quoted literal.
            If _dbbound Then OleExecuteNoQuery(v_dbCon, "UPDATE Profiles SET [Name]='" & Replace(_firstname, "'", "''") & " " & Replace(_lastname, "'", "''") & "' WHERE [id]=" & ID)
        End Set
    End Property

    Friend Property LastName() As String
        Get
            Return _lastname
        End Get
        Set(ByVal Value As String)
            _lastname = Value
            If _dbbound Then OleExecuteNoQuery(v_dbCon, "UPDATE Profiles SET [Name]='" & Replace(_firstname, "'", "''") & " " & Replace(_lastname, "'", "''") & "' WHERE [id]=" & ID)
        End Set
    End Property

    Friend Property ID() As Long
        Get
            Return _id
        End Get
        Set(ByVal Value As Long)
            ' Not written to the table; it only changes which row the later updates target.
            _id = Value
        End Set
    End Property

    Friend Property Folder() As Long
        Get
            Return _folder
        End Get
        Set(ByVal Value As Long)
            _folder = Value
            If _dbbound Then
                OleExecuteNoQuery(v_dbCon, "UPDATE Profiles SET [Folder]=" & Value & " WHERE [id]=" & ID)
                ' Raised only after the update, and not while unbound.
                RaiseEvent FolderChanged()
            End If
        End Set
    End Property

    Friend Property FullName() As String
        Get
            Return _firstname & " " & _lastname
        End Get
        Set(ByVal Value As String)
            ' Splits on the first space only, so three words A B C give first name A and last
            ' name B C. A double space yields a last name that starts with a space.
            Dim lFullName() As String = Split(Value, " ", 2)
            _firstname = lFullName(0)
            If UBound(lFullName) > 0 Then
                _lastname = lFullName(1)
            Else
                _lastname = ""
            End If

            If _dbbound Then OleExecuteNoQuery(v_dbCon, "UPDATE Profiles SET [Name]='" & _firstname.Replace("'", "''") & " " & _lastname.Replace("'", "''") & "' WHERE [id]=" & ID)
        End Set
    End Property

    Friend Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
            If _dbbound Then OleExecuteNoQuery(v_dbCon, "UPDATE Profiles SET [Description]='" & Replace(Value, "'", "''") & "' WHERE [id]=" & ID)
        End Set
    End Property

    Friend Property AlerterVisible() As Boolean
        Get
            Return _alertervisible
        End Get
        Set(ByVal Value As Boolean)
            _alertervisible = Value
            ' CInt(True) is -1 in Visual Basic, so Abs stores 1 for True and 0 for False.
            If _dbbound Then OleExecuteNoQuery(v_dbCon, "UPDATE Profiles SET [AlerterVisible]=" & Math.Abs(CInt(Value)) & " WHERE [id]=" & ID)
        End Set
    End Property

    Friend ReadOnly Property ChineseZodiac() As ChineseZodiac
        Get
            Return Bio.ChineseZodiac.Dog
        End Get
    End Property

    Friend ReadOnly Property Age(ByVal interval As DateInterval) As Long
        Get
            ' DateDiff counts calendar boundaries crossed, not full periods elapsed. In years,
            ' a past birth date's count is lowered by one until this year's birthday. Abs keeps
            ' a future birth date positive.
            Dim lAge As Long = Math.Abs(DateDiff(interval, Now, _birthdate))
            ' E.g. born 15 June 1990 and asked in years on 1 March 2024: DateDiff gives 34, 15
            ' June 2024 is still ahead, so 33 is returned. Other intervals get no correction.
            If interval = DateInterval.Year AndAlso _birthdate <= Now AndAlso _birthdate.AddYears(CInt(lAge)) > Now Then lAge -= 1
            Return lAge
        End Get
    End Property

End Class
End Namespace
