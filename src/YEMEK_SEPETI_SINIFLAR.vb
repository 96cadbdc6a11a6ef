''' <summary>
''' Holds string fields of a customer comment record, and loads account settings (user name,
''' password, timer) from the first row of the men_ystanim table, whose name is prefixed by
''' eyaz.eyazdll4.KUL.tfrm.
''' </summary>
Public Class YemekSepetiYorum
    Public Property PointId As String
    Public Property TrackingNumber As String
    Public Property DateX As String
    Public Property Speed As String
    Public Property Serving As String
    Public Property Flavour As String
    Public Property CustomerId As String
    Public Property UserName As String
    Public Property UserPhoneNumber As String
    Public Property CommentId As String
    Public Property CommentText As String
    Public Property CommentType As String
    Public Property CommentTypeName As String
    Public Property CommentStatus As String
End Class

Public Class YemekSepetiTanim
    Public Property UserName As String
    Public Property Password As String
    Public Property Timer As Integer

    ''' <summary>
    ''' Passing True loads the settings during construction; otherwise the properties keep their
    ''' defaults until Initialize is called.
    ''' </summary>
    Public Sub New(Optional ByVal autoInit As Boolean = False)
        If autoInit Then
            Initialize()
        End If
    End Sub

    Public Sub Initialize()
        Dim sql = String.Empty

        sql += " SELECT * FROM " & eyaz.eyazdll4.KUL.tfrm & "men_ystanim"

        Dim dt As DataTable = eyaz.eyazdll4.SQL_TABLO_2005(sql)

        ' On an empty result the properties keep their previous values, and only the first row is
        ' read even if several exist.
        If dt.Rows.Count > 0 Then

            Dim dr As DataRow = dt.Rows(0)

            ' CStr and CInt throw if a column holds DBNull or the timer is not numeric.
            UserName = CStr(dr("a_username"))
            Password = CStr(dr("a_pass"))
            Timer = CInt(dr("a_timer"))

        End If

    End Sub

End Class
