''' <summary>
''' Holds a sectioned floating value as sign s, exponent e and Double sections m, sized n+5 with
''' indices 0 to n+3 used. New and ReSet build zero or one-section values; Clone and ReSize copy
''' every field into a fresh instance with its own array.
''' </summary>
Public Structure XGFloat
    Dim s As Short ' 1=++;  0 ; 1 ; 0 ; -1
    Dim e As Integer 'NO 进制符号 000 左加一位 +-*/后，带指数符号 e-1
    Dim m() As Double ' 000,31 # 小数点前后做平均,一个Double 一个分节,共 n 节 Initialize(0)
    Dim n As Short '数组大小 = n+1
    Dim x As Short '保留位置

    Public Sub New(ByVal n1 As Short)
        ReDim m(n1 + 4)
        s = 0
        n = n1
        x = 0
        e = -2100000000
        For i As Short = 0 To n1 + 3
            m(i) = 0
        Next
    End Sub


    Public Sub ReSet(ByVal n1 As Short, ByVal s1 As Short, ByVal e1 As Integer, ByVal m1 As Double)
        ReDim m(n1 + 4)
        's符号 e指数(左边一位)
        s = s1
        e = e1
        n = n1
        'XGM_x 保留位置
        x = 0
        ' A zero sign forces the zero exponent -2100000000 and ignores both m1 and e1.
        If s = 0 Then
            e = -2100000000
            m(0) = 0
        Else
            m(0) = m1
        End If
        For ni As Short = 1 To n1 + 3
            m(ni) = 0
        Next
    End Sub

    Public Function Clone() As XGFloat
        Dim k As New XGFloat(n)
        k.s = s
        k.e = e
        k.x = x
        For ni As Short = 0 To n + 3
            k.m(ni) = m(ni)
        Next
        Return k
    End Function

    Public Function ReSize(ByVal n1 As Short) As XGFloat
        Dim k As New XGFloat(n1)
        k.s = s
        k.e = e
        k.x = x

        Dim nz As Short = n
        ' Shrinking keeps the leading sections: resizing n=5 to n1=2 copies m(0) to m(5) and drops
        ' the rest.
        If n1 < n Then
            nz = n1
        End If

        For ni As Short = 0 To nz + 3
            k.m(ni) = m(ni)
        Next
        Return k
    End Function

End Structure
