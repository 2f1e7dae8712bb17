' 代替: System.Deployment.Application.ApplicationDeployment (ClickOnce配置)。
' ClickOnceはこの環境にないため、本プログラムは常にClickOnceで配置されていないものとして動く。
Namespace System.Deployment.Application
    Public Class ApplicationDeployment

        ''' <summary>
        ''' ClickOnce配置か(常にFalse)
        ''' </summary>
        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' 現在の配置(ClickOnce配置でないため取得できない)
        ''' </summary>
        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("アプリケーションはネットワーク配置されていません。")
            End Get
        End Property

        Public ReadOnly Property UpdateLocation As Uri
            Get
                ' Always Nothing here, whereas a real ClickOnce deployment reports its update
                ' address.
                Return Nothing
            End Get
        End Property
    End Class
End Namespace
