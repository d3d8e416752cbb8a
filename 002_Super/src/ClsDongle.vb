''' <summary>
''' Finds Rockey hardware keys through the native Rockey entry point and checks that a key answers a
''' calculation challenge before a feature module is reported as usable. Every call goes through
''' that one function, chosen by an RY_ code, with the p1 to p4 constants as its access values. The
''' constructor finds and opens keys, which fills m_HIndex and m_HandleNum, then sets Success from
''' calcDongleModule with random seeds. readDongleModule repeats that challenge for each index
''' before it asks a key about a module, so it relies on the count that New or FindDongles left
''' behind. FindDongles only lists keys and resets that count.
''' </summary>
Public Class ClsDongle
    '=========================================================
    '常量定义
    Private Const RY_FIND As Integer = 1
    ''' <summary>
    ''' These codes go in the first argument of Rockey; the ones used here are RY_FIND,
    ''' RY_FIND_NEXT, RY_OPEN, RY_CHECK_MOUDLE and RY_CALCULATE1.
    ''' </summary>
    Private Const RY_FIND_NEXT As Integer = 2
    Private Const RY_OPEN As Integer = 3
    Private Const RY_CLOSE As Integer = 4
    Private Const RY_READ As Integer = 5
    Private Const RY_WRITE As Integer = 6
    Private Const RY_RANDOM As Integer = 7
    Private Const RY_SEED As Integer = 8
    Private Const RY_WRITE_USERID As Integer = 9
    Private Const RY_READ_USERID As Integer = 10
    Private Const RY_SET_MOUDLE As Integer = 11
    Private Const RY_CHECK_MOUDLE As Integer = 12
    Private Const RY_WRITE_ARITHMETIC As Integer = 13
    Private Const RY_CALCULATE1 As Integer = 14
    Private Const RY_CALCULATE2 As Integer = 15
    Private Const RY_CALCULATE3 As Integer = 16
    Private Const RY_DECREASE As Integer = 17

    ''' <summary>
    ''' Rockey takes p1 to p4 ByRef, but a constant is passed as a temporary copy, so the native
    ''' side cannot change these values.
    ''' </summary>
    Private Const p1 As UInt16 = &H6665 '打开软件前用户自己输入，根据产品类型定
    Private Const p2 As UInt16 = &H9A56 '打开软件前用户自己输入，根据产品类型定
    Private Const p3 As UInt16 = 0 '必须赋值为0，不能更改，存放要写入的数据时p3 p4为密码
    Private Const p4 As UInt16 = 0
    '=================================================================
    '定义用到的变量
    '=================================================================
    Private m_HIndex(32) As UInt16 '搜索到的dongle的句柄
    ''' <summary>
    ''' The loops in New, readDongleModule and FindDongles walk indexes 0 to this value inclusive,
    ''' and FindDongles overwrites it.
    ''' </summary>
    Private m_HandleNum As Integer = 0 '搜索到的dongle个数

    ''' <summary>
    ''' Holds the result of the most recent calcDongleModule call made by New or readDongleModule.
    ''' </summary>
    Public Success As Boolean = False

    '=================================================================
    Public Declare Function Rockey Lib "Rockey4ND.dll" Alias "Rockey" (ByVal func As Int16, ByRef handle As UInt16, ByRef lp1 As UInt32, ByRef lp2 As UInt32, ByRef p1 As UInt16, ByRef p2 As UInt16, ByRef p3 As UInt16, ByRef p4 As UInt16, ByRef buffer As Byte) As Int16

    '=================================================================
    '查找所有的dongle，寻找加密锁的过程包括了寻找、打开加密锁
    Public Sub New()
        '=================================================================
        '定义用到的变量
        Dim function_return As Int16 '存放函数返回值
        ' The hardware ID that find writes here is passed back as the lp1 argument of RY_OPEN to
        ' open that same key.
        Dim handle As UInt32 '存放dongle的硬件ID
        Dim p_value As UInt32 '存放加密锁内部两个32的结构类型
        Dim buf As Byte() = New Byte(1024) {} '存放输入、输出缓冲
        '=================================================================
        'Find Dongle
        '初始化加密锁
        function_return = Rockey(RY_FIND, m_HIndex(0), handle, p_value, p1, p2, p3, p4, buf(0))

        'Open Dongle
        If (function_return = 0) Then
            '初始化后，把所有锁打开，供以后调用
            function_return = Rockey(RY_OPEN, 0, handle, 0, p1, p2, p3, p4, buf(0))

        End If
        '获取所有的加密锁

        m_HandleNum = 1 '从1开始，因为0已经查找到了
        ' The loop runs while the last find or open returned 0, so a failed open also ends
        ' enumeration; if the first find fails, the loop never runs and m_HandleNum stays 1.
        While (function_return = 0)
            'Find Next Dongle

            function_return = Rockey(RY_FIND_NEXT, m_HIndex(m_HandleNum), handle, p_value, p1, p2, 0, 0, buf(0))
            If (function_return <> 0) Then
                '函数返回错误，退出循环
                Exit While
            End If
            'Open Dongle
            function_return = Rockey(RY_OPEN, 0, handle, 0, p1, p2, 0, 0, buf(0))
            ' The count grows after every successful RY_FIND_NEXT, whatever the open that followed
            ' returned.
            m_HandleNum = m_HandleNum + 1
        End While
        ' Each index gets a fresh challenge and the loop stops at the first key that answers;
        ' Success keeps the last result, so it ends False only when no index passed.
        For i As Integer = 0 To m_HandleNum

            Dim r1 As Integer, r2 As Integer, r3 As Integer, r4 As Integer
            ' Rnd is in [0,1) and assigning to Integer rounds, so each seed is 1 to 11; for
            ' example 0.97 gives 10.7, which becomes 11.
            r1 = Rnd() * 10 + 1
            r2 = Rnd() * 10 + 1
            r3 = Rnd() * 10 + 1
            r4 = Rnd() * 10 + 1
            Success = calcDongleModule(i, r1, r2, r3, r4)
            If Success Then
                GoTo ENDline
            End If
        Next

ENDline:
        '=================================================================
    End Sub


    Public Function readDongleModule(moduleIndex As UInt32) As Boolean

        Dim function_return As Int16 '存放函数返回值
        Dim p_value As UInt32 '存放加密锁内部两个32的结构类型
        Dim buf As Byte() = New Byte(1024) {} '存放输入、输出缓冲

        Dim res As Boolean = False

        For i As Integer = 0 To m_HandleNum
            Dim r1 As Integer, r2 As Integer, r3 As Integer, r4 As Integer
            ' The seeds here range from 1 to 101, because Rnd is scaled by 100 before rounding.
            r1 = Rnd() * 100 + 1
            r2 = Rnd() * 100 + 1
            r3 = Rnd() * 100 + 1
            r4 = Rnd() * 100 + 1
            Success = calcDongleModule(i, r1, r2, r3, r4)

            If Success Then


                '检查模式
                '======================================================================================================================
                function_return = Rockey(RY_CHECK_MOUDLE, i, 0, 0, moduleIndex, p_value, 0, 0, buf(0))
                '模式以前是设置的功能，现在用户只要计算正确就行了

                '检查是否出错
                If (function_return = 0) Then

                    ' The module check takes moduleIndex in the p1 slot and returns its answer in
                    ' p_value through the p2 slot; only 1 counts as available. res is overwritten
                    ' by every check that returns 0.
                    res = IIf(p_value = 1, True, False)
                    '只要有一个加密锁OK即可
                    If res Then
                        ' The first key with the module ends the search; otherwise res keeps the
                        ' outcome of the last check that returned 0, which is False.
                        GoTo lend
                    End If

                End If

            End If


        Next

lend:
        Return res

    End Function

    ''' <summary>
    ''' Sends four seeds to the key and accepts its answer only if it equals (s1+s2 + s1+s3) *
    ''' (s1+s4) as computed locally, with the other three outputs set to zero.
    ''' </summary>
    Public Function calcDongleModule(dongleIndex As UInt32, p1 As Integer, p2 As Integer, p3 As Integer, p4 As Integer) As Boolean
        Dim function_return As Int16 '存放函数返回值

        Dim buf As Byte() = New Byte(1024) {} '存放输入、输出缓冲

        '计算
        '对进行特征值计算

        Dim seed1 As Integer = p1
        ' Copies are kept because Rockey receives p1 to p4 ByRef and replaces them with the key's
        ' output.
        Dim seed2 As Integer = p2
        Dim seed3 As Integer = p3
        Dim seed4 As Integer = p4
        function_return = Rockey(RY_CALCULATE1, dongleIndex, 0, 7, p1, p2, p3, p4, buf(0))
        '唯一的不同就是p1,p2,p3,p4
        '假定只有一个加密锁，对第一个加密锁计算，如果有多个锁，依然遍历算法就OK了，当然也可以指定的锁来计算
        '指定的锁计算后，锁内部的随机数就立刻发生了变化

        If (function_return <> 0) Then
            Return False
        End If
        ' Worked example: seeds 1,2,3,4 give seed2=3, seed3=4 and seed4=5, then seed1=(3+4)*5=35.
        seed2 = seed1 + seed2
        seed3 = seed1 + seed3
        seed4 = seed1 + seed4

        seed1 = seed2 + seed3
        seed1 = seed1 * seed4


        ' For seeds 1,2,3,4 this passes only if the key returned p1=35 and p2, p3 and p4 all 0.
        Return IIf(p1 = seed1 And p2 = 0 And p3 = 0 And p4 = 0, True, False)

    End Function
    ''' <summary>
    ''' Lists the hardware IDs of the keys it finds, as decimal strings, without opening them. It
    ''' also resets m_HandleNum to match.
    ''' </summary>
    Public Function FindDongles() As String()

        Dim function_return As Int16 '存放函数返回值
        Dim handle As UInt32 '存放dongle的硬件ID
        Dim p_value As UInt32 '存放加密锁内部两个32的结构类型
        Dim buf As Byte() = New Byte(1024) {} '存放输入、输出缓冲

        Dim Children() As String = {}
        '=================================================================
        'Find Dongle
        '初始化加密锁
        function_return = Rockey(RY_FIND, m_HIndex(0), handle, p_value, p1, p2, p3, p4, buf(0))

        If (function_return = 0) Then
            ' The array grows by one for each key found, and the UInt32 handle is converted to its
            ' decimal string.
            ReDim Preserve Children(Children.Length)
            Children(Children.Length - 1) = handle

        End If

        '获取所有的加密锁

        m_HandleNum = 1 '从1开始，因为0已经查找到了
        ' The first nonzero result stops the search; when the first find fails, an empty array
        ' comes back and m_HandleNum stays 1.
        While (function_return = 0)
            'Find Next Dongle

            function_return = Rockey(RY_FIND_NEXT, m_HIndex(m_HandleNum), handle, p_value, p1, p2, 0, 0, buf(0))
            If (function_return <> 0) Then
                '函数返回错误，退出循环
                Exit While
            End If

            ReDim Preserve Children(Children.Length)
            Children(Children.Length - 1) = handle

            m_HandleNum = m_HandleNum + 1
        End While


        Return Children
    End Function
    '=================================================================

End Class
