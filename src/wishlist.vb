Imports System.Text
Imports System.Security.Cryptography
Public Class Wishlist

    Dim UserN1 As String
    Dim Pass1 As String
    Dim UserN2 As String
    Dim Pass2 As String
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

    Private Function IsitRealTimetablerName(name1 As String) As String
        Dim it1realT As Boolean = False
        ' Hash the provided name for comparison
        Dim hashedName1 As String = Myhash(Trim(name1))
        ' Check if the stored name is empty and the input name is not empty
        If My.Settings._id1 = "" And name1 <> "" Then
            My.Settings._id1 = hashedName1
            My.Settings.Save()
        End If
        If My.Settings._id1 <> "" And name1 <> "" Then
            ' Compare the hashed names
            If String.Equals(My.Settings._id1, hashedName1) Then
                it1realT = True
            End If
        End If
        Return it1realT.ToString()
    End Function

    Private Function IsitRealTimetablerPass(Password1 As String) As String
        Dim hashedPass11 As String = Myhash(Trim(Password1))
        Dim it2realT As Boolean = False
        ' Check if the stored value is empty and the input is not empty
        If My.Settings._id2 = "" And Password1 <> "" Then
            My.Settings._id2 = hashedPass11
            My.Settings.Save()
        End If
        If My.Settings._id2 <> "" And Password1 <> "" Then
            ' Compare the hashed values
            If String.Equals(My.Settings._id2, hashedPass11) Then
                it2realT = True
            End If
        End If
        Return it2realT.ToString()
    End Function

    Private Function IsitRealOrganiserName(name2 As String) As String
        Dim hashedName2 As String = Myhash(Trim(name2))
        Dim it3realO As Boolean = False
        ' Check if the stored name is empty and the input name is not empty
        If My.Settings._id3 = "" And name2 <> "" Then
            My.Settings._id3 = hashedName2
            My.Settings.Save()
        End If
        If My.Settings._id3 <> "" And name2 <> "" Then
            ' Compare the hashed names
            If String.Equals(My.Settings._id3, hashedName2) Then
                it3realO = True
            End If
        End If
        Return it3realO.ToString()
    End Function

    Private Function IsitRealOrganiserPass(passw2 As String) As String
        Dim hashedPass2 As String = Myhash(Trim(passw2))
        Dim it4realO As Boolean = False
        ' Check if the stored value is empty and the input is not empty
        If My.Settings._id4 = "" And passw2 <> "" Then
            My.Settings._id4 = hashedPass2
            My.Settings.Save()
        End If
        If My.Settings._id4 <> "" And passw2 <> "" Then
            ' Compare the hashed values
            If String.Equals(My.Settings._id4, hashedPass2) Then
                it4realO = True
            End If
        End If
        Return it4realO.ToString()
    End Function

    Private Function Myhash(p As String) As String
        Using md5Hasher As MD5 = MD5.Create()
            Dim bytehash = md5Hasher.ComputeHash(Encoding.UTF8.GetBytes(p))
            Dim sb As StringBuilder = New StringBuilder()
            For i = 0 To bytehash.Length - 1
                sb.Append(bytehash(i).ToString("X2"))
            Next

            Return sb.ToString()
        End Using
    End Function

End Class
