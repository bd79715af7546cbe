''' <summary>
''' Holds one style record: a style number, an applicable start and end month, an exchange
''' information identification number and up to four style names. Every field is a string that
''' starts as String.Empty, and the setters fill them in after default construction. Equals and
''' GetHashCode treat only the pair of style number and start month as identity. Two records that
''' differ only in end month, number or names therefore compare equal and share a hash code, so one
''' replaces the other as a key in hashed collections. ToString renders the fields as labelled
''' lines, one per field, each ending in vbCrLf.
''' </summary>
Public Class IdentificationNo

    ''' <summary> 様式番号 </summary>
    Private styleNo As String = String.Empty

    ''' <summary> 適用開始年月 </summary>
    Private startMonth As String = String.Empty

    ''' <summary> 適用終了年月 </summary>
    Private endMonth As String = String.Empty

    ''' <summary> 交換情報識別番号 </summary>
    Private no As String = String.Empty

    ''' <summary> 様式名称１ </summary>
    Private styleName As String = String.Empty

    ''' <summary> 様式名称２ </summary>
    Private styleFullName As String = String.Empty

    ''' <summary> 様式名称３ </summary>
    Private styleSubName As String = String.Empty

    ''' <summary> 様式名称３の１（DB_YSKNAM3_1XX_KNJ） </summary>
    Private styleSubName2 As String = String.Empty

    ''' <summary>様式番号を取得するメソッド</summary>
    ''' <returns>StyleNo</returns>
    ''' <remarks></remarks>
    Public Function GetStyleNo() As String
        ' Returns the stored value unchanged. It is String.Empty until SetStyleNo is called, never
        ' Nothing unless a setter stored Nothing.
        Return styleNo
    End Function

    ''' <summary>様式適用開始年月を取得するメソッド</summary>
    ''' <returns>StartMonth</returns>
    ''' <remarks></remarks>
    Public Function GetStartMonth() As String
        Return startMonth
    End Function

    ''' <summary>様式適用終了年月を取得するメソッド</summary>
    ''' <returns>EndMonth</returns>
    ''' <remarks></remarks>
    Public Function GetEndMonth() As String
        Return endMonth
    End Function

    ''' <summary>交換情報識別番号を取得するメソッド</summary>
    ''' <returns>No</returns>
    ''' <remarks></remarks>
    Public Function GetNo() As String
        Return no
    End Function

    ''' <summary>様式名称１を取得するメソッド</summary>
    ''' <returns>styleName</returns>
    ''' <remarks></remarks>
    Public Function GetStyleName() As String
        Return styleName
    End Function

    ''' <summary>様式名称２を取得するメソッド</summary>
    ''' <returns>styleFullName</returns>
    ''' <remarks></remarks>
    Public Function GetStyleFullName() As String
        Return styleFullName
    End Function

    ''' <summary>様式名称３を取得するメソッド</summary>
    ''' <returns>styleSubName</returns>
    ''' <remarks></remarks>
    Public Function GetStyleSubName() As String
        Return styleSubName
    End Function

    ''' <summary>様式名称３の１を取得するメソッド</summary>
    ''' <returns>styleSubName2</returns>
    ''' <remarks></remarks>
    Public Function GetStyleSubName2() As String
        Return styleSubName2
    End Function

    ''' <summary>様式番号をセットするメソッド</summary>
    ''' <param name="styleNo">styleNo</param>
    ''' <remarks></remarks>
    Public Sub SetStyleNo(styleNo As String)
        ' Changing styleNo changes this object's equality and hash code. An instance already used
        ' as a key in a Dictionary or HashSet can then no longer be found under its old bucket.
        Me.styleNo = styleNo
    End Sub

    ''' <summary>様式開始年月をセットするメソッド</summary>
    ''' <param name="startMonth">StartMonth</param>
    ''' <remarks></remarks>
    Public Sub SetStartMonth(startMonth As String)
        ' Like SetStyleNo, this setter changes the identity used by Equals and GetHashCode.
        ' SetEndMonth does not, because endMonth takes no part in either.
        Me.startMonth = startMonth
    End Sub

    ''' <summary>様式終了年月をセットするメソッド</summary>
    ''' <param name="endMonth">EndMonth</param>
    ''' <remarks></remarks>
    Public Sub SetEndMonth(endMonth As String)
        Me.endMonth = endMonth
    End Sub

    ''' <summary>交換情報識別番号をセットするメソッド</summary>
    ''' <param name="no">No</param>
    ''' <remarks></remarks>
    Public Sub SetNo(no As String)
        Me.no = no
    End Sub

    ''' <summary> 様式名称１をセットするメソッド </summary>
    ''' <param name="styleName">様式名称１</param>
    ''' <remarks></remarks>
    Public Sub SetStyleName(styleName As String)
        Me.styleName = styleName
    End Sub

    ''' <summary> 様式名称２をセットするメソッド </summary>
    ''' <param name="fullName">様式名称２</param>
    ''' <remarks></remarks>
    Public Sub SetStyleFullName(fullName As String)
        Me.styleFullName = fullName
    End Sub

    ''' <summary> 様式名称３をセットするメソッド </summary>
    ''' <param name="subName">様式名称３</param>
    ''' <remarks></remarks>
    Public Sub SetStyleSubName(subName As String)
        Me.styleSubName = subName
    End Sub

    ''' <summary> 様式名称３の１をセットするメソッド </summary>
    ''' <param name="subName">様式名称３の１</param>
    ''' <remarks></remarks>
    Public Sub SetStyleSubName2(subName As String)
        Me.styleSubName2 = subName
    End Sub

    ''' <summary>
    ''' 様式番号と適用開始年月で等価判定します。
    ''' </summary>
    ''' <param name="obj">オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Equals(obj As Object) As Boolean

        If TypeOf obj Is IdentificationNo Then
            Dim identificationNo As IdentificationNo = DirectCast(obj, IdentificationNo)
            ' String.Equals is ordinal and case-sensitive, so "a" and "A" are different style
            ' numbers. If a setter stored Nothing in this instance's styleNo, this call throws
            ' NullReferenceException instead of returning False.
            If Me.styleNo.Equals(identificationNo.styleNo) AndAlso Me.startMonth.Equals(identificationNo.startMonth) Then
                Return True
            Else
                Return False
            End If
        Else
            ' Reached for Nothing and for any non-IdentificationNo argument, because TypeOf ... Is
            ' yields False for Nothing.
            Return False
        End If

    End Function

    Public Overrides Function GetHashCode() As Integer
        ' XOR of the two field hashes matches Equals, since equal pairs give equal hashes. Swapped
        ' values collide: styleNo "A" with startMonth "B" hashes the same as styleNo "B" with
        ' startMonth "A". Equals still tells those two apart.
        Return Me.styleNo.GetHashCode Xor Me.startMonth.GetHashCode
    End Function

    Public Overrides Function ToString() As String
        Dim str As New System.Text.StringBuilder()

        str.Append("様式番号　　　　：" & styleNo & vbCrLf)
        str.Append("適用開始年月　　：" & startMonth & vbCrLf)
        str.Append("適用終了年月　　：" & endMonth & vbCrLf)
        str.Append("交換情報識別番号：" & no & vbCrLf)
        str.Append("様式名称１　　　：" & styleName & vbCrLf)
        str.Append("様式名称２　　　：" & styleFullName & vbCrLf)
        str.Append("様式名称３　　　：" & styleSubName & vbCrLf)

        Return str.ToString()

    End Function

End Class
