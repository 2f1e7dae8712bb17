' Builds DbParameter objects through a command's CreateParameter and leaves adding them to
' cmd.Parameters to the caller. The overloads differ only in which of name, size, value, precision
' and scale they set, and each comes in a named and an unnamed form. The decimal forms set
' Precision and Scale through reflection on the provider's concrete parameter type. The module
' also releases COM objects and turns on double buffering for every descendant of a Windows Forms
' control.
Imports System.Data.Common
Imports System.Reflection

Namespace Method
Public Module Method
#Region "DBパラメータ生成"
    ''' <summary>
    ''' コマンドに設定するパラメータを作成(列挙形式専用)
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="ParameterName">パラメータ名</param>
    ''' <param name="DbType">パラメータのタイプ</param>
    ''' <param name="Size">パラメータの長さ</param>
    ''' <param name="Value">設定したい値</param>
    ''' <returns>DbParameter    パラメータ</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が名前付きで使用したい場合はこちらを使用する </remarks>
    Public Function GetAndSetDbParameter(ByVal cmd As DbCommand, _
         ByVal ParameterName As String, _
         ByVal DbType As DbType, _
         ByVal Size As Integer, _
         ByVal Value As Object) As DbParameter

        Dim p As DbParameter

        ' CreateParameter gives a provider-specific parameter that is not yet attached to cmd; the
        ' caller must add the returned object to its Parameters collection.
        p = cmd.CreateParameter()

        p.ParameterName = ParameterName
        p.DbType = DbType
        p.Size = Size
        p.Value = Value

        Return p

    End Function

    ''' <summary>
    ''' コマンドに設定するパラメータを作成(列挙形式専用)
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="ParameterName">パラメータ名</param>
    ''' <param name="DbType">パラメータのタイプ</param>
    ''' <param name="Value">設定したい値</param>
    ''' <returns>DbParameter    パラメータ</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が名前付きで使用したい場合はこちらを使用する </remarks>
    Public Function GetAndSetDbParameter(ByVal cmd As DbCommand, _
         ByVal ParameterName As String, _
         ByVal DbType As DbType, _
         ByVal Value As Object) As DbParameter

        Dim p As DbParameter

        p = cmd.CreateParameter()

        p.ParameterName = ParameterName
        p.DbType = DbType
        ' Same as the overload above but Size is left at its default.
        p.Value = Value

        Return p
    End Function

    ''' <summary>
    ''' コマンドに設定するパラメータを作成(列挙形式専用)
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="DbType">パラメータのタイプ</param>
    ''' <param name="Size">パラメータの長さ</param>
    ''' <param name="Value">設定したい値</param>
    ''' <returns>DbParameter    パラメータ</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が識別子で使用したい場合はこちらを使用する </remarks>
    Public Function GetAndSetDbParameter(ByVal cmd As DbCommand, _
         ByVal DbType As DbType, _
         ByVal Size As Integer, _
         ByVal Value As Object) As DbParameter

        Dim p As DbParameter

        p = cmd.CreateParameter()
        ' No ParameterName is set, so the parameter keeps whatever name the provider assigns by
        ' default.
        p.DbType = DbType
        p.Size = Size
        p.Value = Value

        Return p

    End Function

    ''' <summary>
    ''' コマンドに設定するパラメータを作成(列挙形式専用)
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="DbType">パラメータのタイプ</param>
    ''' <param name="Value">設定したい値</param>
    ''' <returns>DbParameter    パラメータ</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が識別子で使用したい場合はこちらを使用する </remarks>
    Public Function GetAndSetDbParameter(ByVal cmd As DbCommand, _
         ByVal DbType As DbType, _
         ByVal Value As Object) As DbParameter

        Dim p As DbParameter

        p = cmd.CreateParameter()
        ' The barest value form: only DbType and Value are set.
        p.DbType = DbType
        p.Value = Value

        Return p
    End Function

    ''' <summary>
    ''' DecimalDbパラメータの作成と設定
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="ParameterName">パラメータ名</param>
    ''' <param name="Precision">数字精度</param>
    ''' <param name="Scale">小数点以下</param>
    ''' <param name="Value">設定したい値</param>
    ''' <returns>Decimal形の値を返します。</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が名前付きで使用したい場合はこちらを使用する </remarks>
    Public Function GetAndSetDecimalDbParameter(ByVal cmd As DbCommand, _
        ByVal ParameterName As String, _
        ByVal Precision As Byte, _
        ByVal Scale As Byte, _
        ByVal Value As Object) As DbParameter

        Dim p As DbParameter

        p = cmd.CreateParameter()

        p.ParameterName = ParameterName
        p.DbType = DbType.Decimal
        ' DbType alone carries no precision or scale, so SetDecimalParameterProperties sets them
        ' on the concrete parameter type before the value is assigned.
        SetDecimalParameterProperties(p, Precision, Scale)
        p.Value = Value

        Return p
    End Function


    ''' <summary>
    ''' DecimalDbパラメータの作成と設定
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="Precision">数字精度</param>
    ''' <param name="Scale">小数点以下</param>
    ''' <param name="Value">設定したい値</param>
    ''' <returns>Decimal形の値を返します。</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が識別子で使用したい場合はこちらを使用する </remarks>
    Public Function GetAndSetDecimalDbParameter(ByVal cmd As DbCommand, _
        ByVal Precision As Byte, _
        ByVal Scale As Byte, _
        ByVal Value As Object) As DbParameter

        Dim p As DbParameter

        p = cmd.CreateParameter()
        p.DbType = DbType.Decimal
        ' Unnamed form of the decimal builder; everything but the name is set as in the named
        ' overload.
        SetDecimalParameterProperties(p, Precision, Scale)
        p.Value = Value

        Return p

    End Function

    ''' <summary>
    ''' コマンドに設定するパラメータを作成(列挙形式専用)
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="ParameterName">パラメータ名</param>
    ''' <param name="DbType">パラメータのタイプ</param>
    ''' <param name="Size">パラメータの長さ(デフォルト=0)</param>
    ''' <returns>DbParameter    パラメータ</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が名前付きで使用したい場合はこちらを使用する </remarks>
    Public Function GetDbParameter(ByVal cmd As DbCommand, _
             ByVal ParameterName As String, _
             ByVal DbType As DbType, _
             ByVal Size As Integer) As DbParameter

        Dim p As DbParameter

        ' Same as GetAndSetDbParameter with a name and size, but Value is left unset for the
        ' caller to assign later.
        p = cmd.CreateParameter()

        p.ParameterName = ParameterName
        p.DbType = DbType
        p.Size = Size

        Return p

    End Function

    ''' <summary>
    ''' コマンドに設定するパラメータを作成(列挙形式専用)
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="ParameterName">パラメータ名</param>
    ''' <param name="DbType">パラメータのタイプ</param>
    ''' <returns>DbParameter    パラメータ</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が名前付きで使用したい場合はこちらを使用する </remarks>
    Public Function GetDbParameter(ByVal cmd As DbCommand, _
             ByVal ParameterName As String, _
             ByVal DbType As DbType) As DbParameter

        Dim p As DbParameter

        p = cmd.CreateParameter()

        p.ParameterName = ParameterName
        p.DbType = DbType

        Return p
    End Function


    ''' <summary>
    ''' コマンドに設定するパラメータを作成(列挙形式専用)
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="DbType">パラメータのタイプ</param>
    ''' <param name="Size">パラメータの長さ</param>
    ''' <returns>DbParameter    パラメータ</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が識別子で使用したい場合はこちらを使用する </remarks>
    Public Function GetDbParameter(ByVal cmd As DbCommand, _
             ByVal DbType As DbType, _
             ByVal Size As Integer) As DbParameter

        Dim p As DbParameter

        ' Unnamed form with Size but without a value.
        p = cmd.CreateParameter()
        p.DbType = DbType
        p.Size = Size

        Return p
    End Function


    ''' <summary>
    ''' コマンドに設定するパラメータを作成(列挙形式専用)
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="DbType">パラメータのタイプ</param>
    ''' <returns>DbParameter    パラメータ</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が識別子で使用したい場合はこちらを使用する </remarks>
    Public Function GetDbParameter(ByVal cmd As DbCommand, _
             ByVal DbType As DbType) As DbParameter

        Dim p As DbParameter

        ' Only DbType is set; name, size and value stay at provider defaults.
        p = cmd.CreateParameter()
        p.DbType = DbType

        Return p
    End Function

    ''' <summary>
    ''' DecimalDbパラメータの作成と設定
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="ParameterName">パラメータ名</param>
    ''' <param name="Precision">数字精度</param>
    ''' <param name="Scale">小数点以下</param>
    ''' <returns>Decimal形の値を返します。</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が名前付きで使用したい場合はこちらを使用する </remarks>
    Public Function GetDecimalDbParameter(ByVal cmd As DbCommand, _
            ByVal ParameterName As String, _
            ByVal Precision As Byte, _
            ByVal Scale As Byte) As DbParameter


        Dim p As DbParameter

        ' Decimal parameter without a value; precision and scale are fixed now, the value is
        ' assigned later.
        p = cmd.CreateParameter()

        p.ParameterName = ParameterName
        p.DbType = DbType.Decimal
        SetDecimalParameterProperties(p, Precision, Scale)

        Return p
    End Function


    ''' <summary>
    ''' DecimalDbパラメータの作成と設定
    ''' </summary>
    ''' <param name="cmd">CmdType</param>
    ''' <param name="Precision">数字精度</param>
    ''' <param name="Scale">小数点以下</param>
    ''' <returns>Decimal形の値を返します。</returns>
    ''' <remarks>コマンドにパラメータを作成し、返す関数 プレースホルダ区分が識別子で使用したい場合はこちらを使用する </remarks>
    Public Function GetDecimalDbParameter(ByVal cmd As DbCommand, _
            ByVal Precision As Byte, _
            ByVal Scale As Byte) As DbParameter

        Dim p As DbParameter

        p = cmd.CreateParameter()
        p.DbType = DbType.Decimal
        SetDecimalParameterProperties(p, Precision, Scale)

        Return p

    End Function

    ''' <summary>
    ''' DecimalDbParamerを設定する
    ''' </summary>
    ''' <param name="p">Decimalパラメータ</param>
    ''' <param name="precision">precisionプロパティに設定する値</param>
    ''' <param name="scale">scaleプロパティに設定する値</param>
    Private Sub SetDecimalParameterProperties(ByRef p As DbParameter, ByVal precision As Byte, ByVal scale As Byte)
        ' Looks up public properties named Precision and Scale on the runtime type, so a provider
        ' type lacking either one is skipped silently rather than raising an error.
        Dim x As Type = p.GetType

        Dim precisionPI As PropertyInfo = x.GetProperty("Precision")
        If Not precisionPI Is Nothing Then
            precisionPI.SetValue(p, CObj(precision), Nothing)
        End If

        Dim scalePI As PropertyInfo = x.GetProperty("Scale")
        If Not scalePI Is Nothing Then
            scalePI.SetValue(p, CObj(scale), Nothing)
        End If
    End Sub

#End Region

    ''' <summary>
    '''  COMオブジェクトを解放する。
    ''' </summary>
    ''' <typeparam name="T">COMオブジェクトの型</typeparam>
    ''' <param name="objCom">解放したいCOMオブジェクト</param>
    ''' <param name="force">強制的に解放するならtrue</param>
    ''' <returns>デクリメント後の参照カウンタの値</returns>
    Public Function MRComObject(Of T As Class)( _
        ByRef objCom As T _
        , Optional ByVal force As Boolean = False _
    ) As Integer
        ' Stays 0 when objCom is not a COM object, so the function returns 0 in that case.
        Dim restCnt As Integer
        ' Nothing is a no-op that returns 0.
        If objCom Is Nothing Then
            Return 0
        End If
        Try
            If System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                ' ReleaseComObject drops one reference and returns what is left, so a count of 2
                ' becomes 1; FinalReleaseComObject drops all of them and returns 0.
                If force Then
                    restCnt = System.Runtime.InteropServices.Marshal.FinalReleaseComObject(objCom)
                Else
                    restCnt = System.Runtime.InteropServices.Marshal.ReleaseComObject(objCom)
                End If
            End If
        Finally
            ' Because objCom is ByRef, the caller's variable is set to Nothing even when the
            ' release throws.
            objCom = Nothing
        End Try
        Return restCnt
    End Function


    ''' <summary>
    ''' コントロールをダブルバッファリングに設定する
    ''' </summary>
    ''' <param name="control">対象のコントロール</param>
    Public Sub EnableDoubleBuffering(ByVal control As Windows.Forms.Control)

        ' Recursion comes first, so grandchildren are handled before their parent; the control
        ' passed in is itself left unchanged, and only its descendants get the setting.
        For Each child As Windows.Forms.Control In control.Controls
            ' このコントロールの子コントロールについても処理を行う
            EnableDoubleBuffering(child)

            ' DoubleBuffered is a protected property of Control, hence the NonPublic lookup and
            ' InvokeMember instead of a direct assignment; a type where the lookup finds nothing
            ' is skipped.
            Dim propertyInfo As System.Reflection.PropertyInfo = child.GetType().GetProperty("DoubleBuffered", _
                Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.SetProperty)

            If propertyInfo IsNot Nothing Then
                child.GetType().InvokeMember("DoubleBuffered", _
                    Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.SetProperty, _
                    Nothing, child, New Object() {True})
            End If
        Next
    End Sub

End Module
End Namespace
