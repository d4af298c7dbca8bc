Namespace My.Resources

    ''' <summary>
    ''' The texts of the program, looked up in the current UI culture (My Project/Resources*.resx).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TrendViewer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property MMS統計データ() As String
            Get
                Return ResourceManager.GetString("MMS統計データ")
            End Get
        End Property

        Friend ReadOnly Property MMS計測データ() As String
            Get
                Return ResourceManager.GetString("MMS計測データ")
            End Get
        End Property

        Friend ReadOnly Property LanguageMsg() As String
            Get
                Return ResourceManager.GetString("LanguageMsg")
            End Get
        End Property

        Friend ReadOnly Property String1() As String
            Get
                Return ResourceManager.GetString("String1")
            End Get
        End Property

        Friend ReadOnly Property String2() As String
            Get
                Return ResourceManager.GetString("String2")
            End Get
        End Property

        Friend ReadOnly Property String3() As String
            Get
                Return ResourceManager.GetString("String3")
            End Get
        End Property

        Friend ReadOnly Property String4() As String
            Get
                Return ResourceManager.GetString("String4")
            End Get
        End Property

        Friend ReadOnly Property String5() As String
            Get
                Return ResourceManager.GetString("String5")
            End Get
        End Property

        Friend ReadOnly Property String6() As String
            Get
                Return ResourceManager.GetString("String6")
            End Get
        End Property

        Friend ReadOnly Property String7() As String
            Get
                Return ResourceManager.GetString("String7")
            End Get
        End Property

        Friend ReadOnly Property String8() As String
            Get
                Return ResourceManager.GetString("String8")
            End Get
        End Property

        Friend ReadOnly Property String9() As String
            Get
                Return ResourceManager.GetString("String9")
            End Get
        End Property

        Friend ReadOnly Property String10() As String
            Get
                Return ResourceManager.GetString("String10")
            End Get
        End Property

        Friend ReadOnly Property String11() As String
            Get
                Return ResourceManager.GetString("String11")
            End Get
        End Property

        Friend ReadOnly Property String100() As String
            Get
                Return ResourceManager.GetString("String100")
            End Get
        End Property

        Friend ReadOnly Property String101() As String
            Get
                Return ResourceManager.GetString("String101")
            End Get
        End Property

        Friend ReadOnly Property String102() As String
            Get
                Return ResourceManager.GetString("String102")
            End Get
        End Property

        Friend ReadOnly Property String103() As String
            Get
                Return ResourceManager.GetString("String103")
            End Get
        End Property

        Friend ReadOnly Property String104() As String
            Get
                Return ResourceManager.GetString("String104")
            End Get
        End Property

        Friend ReadOnly Property String105() As String
            Get
                Return ResourceManager.GetString("String105")
            End Get
        End Property

        Friend ReadOnly Property String106() As String
            Get
                Return ResourceManager.GetString("String106")
            End Get
        End Property

        Friend ReadOnly Property String107() As String
            Get
                Return ResourceManager.GetString("String107")
            End Get
        End Property

        Friend ReadOnly Property String108() As String
            Get
                Return ResourceManager.GetString("String108")
            End Get
        End Property

        Friend ReadOnly Property String109() As String
            Get
                Return ResourceManager.GetString("String109")
            End Get
        End Property

        Friend ReadOnly Property 積分値() As String
            Get
                Return ResourceManager.GetString("積分値")
            End Get
        End Property

        Friend ReadOnly Property ピーク値() As String
            Get
                Return ResourceManager.GetString("ピーク値")
            End Get
        End Property

        Friend ReadOnly Property ピーク到達積分値() As String
            Get
                Return ResourceManager.GetString("ピーク到達積分値")
            End Get
        End Property

        Friend ReadOnly Property ピーク到達時間() As String
            Get
                Return ResourceManager.GetString("ピーク到達時間")
            End Get
        End Property

        Friend ReadOnly Property 区間平均値() As String
            Get
                Return ResourceManager.GetString("区間平均値")
            End Get
        End Property

        Friend ReadOnly Property 区間積分値1() As String
            Get
                Return ResourceManager.GetString("区間積分値1")
            End Get
        End Property

        Friend ReadOnly Property 区間積分値2() As String
            Get
                Return ResourceManager.GetString("区間積分値2")
            End Get
        End Property

        Friend ReadOnly Property t秒後圧力値() As String
            Get
                Return ResourceManager.GetString("t秒後圧力値")
            End Get
        End Property

        Friend ReadOnly Property 突き出し圧力値() As String
            Get
                Return ResourceManager.GetString("突き出し圧力値")
            End Get
        End Property

        Friend ReadOnly Property 上昇時間() As String
            Get
                Return ResourceManager.GetString("上昇時間")
            End Get
        End Property

        Friend ReadOnly Property 下降時間() As String
            Get
                Return ResourceManager.GetString("下降時間")
            End Get
        End Property

        Friend ReadOnly Property トリガ間隔() As String
            Get
                Return ResourceManager.GetString("トリガ間隔")
            End Get
        End Property

        Friend ReadOnly Property 波形() As String
            Get
                Return ResourceManager.GetString("波形")
            End Get
        End Property

        Friend ReadOnly Property ピーク() As String
            Get
                Return ResourceManager.GetString("ピーク")
            End Get
        End Property

        Friend ReadOnly Property 設定ファイル() As String
            Get
                Return ResourceManager.GetString("設定ファイル")
            End Get
        End Property
    End Module

End Namespace
