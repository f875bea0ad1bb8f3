Imports System.Text
Imports System.Security.Cryptography
''' <summary>
''' Checks names and passwords for two roles, timetabler and organiser, against hashes kept in
''' application settings, and also hashes a free value. Each credential setter passes its input to a
''' matching check function. On first use that function stores the input's hash in its own settings
''' slot, then compares against it, so the first non-empty value given becomes the accepted one. The
''' properties keep the check result as the text "True" or "False" rather than the input, and
''' Mychanger keeps only a hash. Every stored and compared value goes through Myhash, so both sides
''' share its format.
''' </summary>
Public Class Wishlist

    Dim UserN1 As String
    Dim Pass1 As String
    Dim UserN2 As String
    Dim Pass2 As String
    ''' <summary>
    ''' Holds the hash produced when Mychanger is set, never the plain value.
    ''' </summary>
    Dim changedW As String

    Public Property User1 As String
        Get
            Return UserN1
        End Get
        Set(value As String)
            UserN1 = IsitRealTimetablerName(value)
        End Set
    End Property

    Public Property Passw1 As String
        Get
            Return Pass1
        End Get
        Set(value As String)
            Pass1 = IsitRealTimetablerPass(value)
        End Set
    End Property

    ''' <summary>
    ''' Measures the stored check result, not the name, so it is 4 after a match ("True") and 5
    ''' otherwise ("False").
    ''' </summary>
    Public ReadOnly Property Length As Integer
        Get
            Return UserN1.Length
        End Get
    End Property

    Public Property User2 As String
        Get
            Return UserN2
        End Get
        Set(value As String)
            UserN2 = IsitRealOrganiserName(value)
        End Set
    End Property

    Public Property Passw2 As String
        Get
            Return Pass2
        End Get
        Set(value As String)
            Pass2 = IsitRealOrganiserPass(value)
        End Set
    End Property

    Public Property Mychanger As String
        Get
            Return changedW
        End Get
        Set(value As String)
            changedW = Myhash(value)
        End Set
    End Property

    Private Function IsitRealTimetablerName(name As String) As String
        Dim matches As Boolean = False
        ' Hash the provided name for comparison
        Dim hashedName As String = Myhash(Trim(name))
        ' Check if the stored name is empty and the input name is not empty
        If My.Settings._id1 = "" And name <> "" Then
            My.Settings._id1 = hashedName
            My.Settings.Save()
        End If
        If My.Settings._id1 <> "" And name <> "" Then
            ' Compare the hashed names
            If String.Equals(My.Settings._id1, hashedName) Then
                matches = True
            End If
        End If
        ' An empty name skips both branches and yields "False".
        Return matches.ToString()
    End Function

    ''' <summary>
    ''' Mirrors the name check for the timetabler password, with _id2 as its stored slot.
    ''' </summary>
    Private Function IsitRealTimetablerPass(password As String) As String
        Dim hashedPassword As String = Myhash(Trim(password))
        Dim matches As Boolean = False
        ' Check if the stored value is empty and the input is not empty
        If My.Settings._id2 = "" And password <> "" Then
            My.Settings._id2 = hashedPassword
            My.Settings.Save()
        End If
        If My.Settings._id2 <> "" And password <> "" Then
            ' Compare the hashed values
            If String.Equals(My.Settings._id2, hashedPassword) Then
                matches = True
            End If
        End If
        Return matches.ToString()
    End Function

    ''' <summary>
    ''' Same enrol-then-compare flow as the timetabler checks, using _id3 for the organiser name.
    ''' </summary>
    Private Function IsitRealOrganiserName(name As String) As String
        Dim hashedName As String = Myhash(Trim(name))
        Dim matches As Boolean = False
        ' Check if the stored name is empty and the input name is not empty
        If My.Settings._id3 = "" And name <> "" Then
            My.Settings._id3 = hashedName
            My.Settings.Save()
        End If
        If My.Settings._id3 <> "" And name <> "" Then
            ' Compare the hashed names
            If String.Equals(My.Settings._id3, hashedName) Then
                matches = True
            End If
        End If
        Return matches.ToString()
    End Function

    ''' <summary>
    ''' Organiser password check, stored in _id4.
    ''' </summary>
    Private Function IsitRealOrganiserPass(password As String) As String
        Dim hashedPassword As String = Myhash(Trim(password))
        Dim matches As Boolean = False
        ' Check if the stored value is empty and the input is not empty
        If My.Settings._id4 = "" And password <> "" Then
            My.Settings._id4 = hashedPassword
            My.Settings.Save()
        End If
        If My.Settings._id4 <> "" And password <> "" Then
            ' Compare the hashed values
            If String.Equals(My.Settings._id4, hashedPassword) Then
                matches = True
            End If
        End If
        Return matches.ToString()
    End Function

    ''' <summary>
    ''' Returns the MD5 digest of the UTF-8 bytes as uppercase hex, two digits per byte, so 16 bytes
    ''' become 32 characters; a byte of 10 becomes "0A".
    ''' </summary>
    Private Function Myhash(text As String) As String
        Using md5Hasher As MD5 = MD5.Create()
            Dim bytehash = md5Hasher.ComputeHash(Encoding.UTF8.GetBytes(text))
            Dim sb As StringBuilder = New StringBuilder()
            For i = 0 To bytehash.Length - 1
                sb.Append(bytehash(i).ToString("X2"))
            Next

            Return sb.ToString()
        End Using
    End Function

End Class
