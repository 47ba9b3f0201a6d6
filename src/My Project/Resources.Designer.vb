Namespace My.Resources

    'Written by hand in the form that the ResXFileCodeGenerator gives, which dotnet build does not run.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MagicBin.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property attenzione() As String
            Get
                Return ResourceManager.GetString("attenzione")
            End Get
        End Property

        Friend ReadOnly Property err_filenotsupported() As String
            Get
                Return ResourceManager.GetString("err_filenotsupported")
            End Get
        End Property

        Friend ReadOnly Property err_filetoolarge() As String
            Get
                Return ResourceManager.GetString("err_filetoolarge")
            End Get
        End Property

        Friend ReadOnly Property err_unabletoopenfile() As String
            Get
                Return ResourceManager.GetString("err_unabletoopenfile")
            End Get
        End Property

        Friend ReadOnly Property err_limit_rom_head() As String
            Get
                Return ResourceManager.GetString("err_limit_rom_head")
            End Get
        End Property

        Friend ReadOnly Property err_limit_rom_msg() As String
            Get
                Return ResourceManager.GetString("err_limit_rom_msg")
            End Get
        End Property

        Friend ReadOnly Property err_loadrom() As String
            Get
                Return ResourceManager.GetString("err_loadrom")
            End Get
        End Property

        Friend ReadOnly Property err_nomorespace() As String
            Get
                Return ResourceManager.GetString("err_nomorespace")
            End Get
        End Property

        Friend ReadOnly Property que_continueaddrom() As String
            Get
                Return ResourceManager.GetString("que_continueaddrom")
            End Get
        End Property

        Friend ReadOnly Property err_update() As String
            Get
                Return ResourceManager.GetString("err_update")
            End Get
        End Property

        Friend ReadOnly Property msg_noupdate() As String
            Get
                Return ResourceManager.GetString("msg_noupdate")
            End Get
        End Property

        Friend ReadOnly Property que_updatefound() As String
            Get
                Return ResourceManager.GetString("que_updatefound")
            End Get
        End Property

        Friend ReadOnly Property liberi() As String
            Get
                Return ResourceManager.GetString("liberi")
            End Get
        End Property

        Friend ReadOnly Property msg_deleteconf() As String
            Get
                Return ResourceManager.GetString("msg_deleteconf")
            End Get
        End Property

        Friend ReadOnly Property que_deleterom_no() As String
            Get
                Return ResourceManager.GetString("que_deleterom_no")
            End Get
        End Property

        Friend ReadOnly Property msg_emptyproject() As String
            Get
                Return ResourceManager.GetString("msg_emptyproject")
            End Get
        End Property

        Friend ReadOnly Property msg_filenotrecongized() As String
            Get
                Return ResourceManager.GetString("msg_filenotrecongized")
            End Get
        End Property

        Friend ReadOnly Property msg_incorrectfile() As String
            Get
                Return ResourceManager.GetString("msg_incorrectfile")
            End Get
        End Property

        Friend ReadOnly Property msg_filetosave() As String
            Get
                Return ResourceManager.GetString("msg_filetosave")
            End Get
        End Property

        Friend ReadOnly Property msg_selectfile() As String
            Get
                Return ResourceManager.GetString("msg_selectfile")
            End Get
        End Property

        Friend ReadOnly Property msg_operationcomplete() As String
            Get
                Return ResourceManager.GetString("msg_operationcomplete")
            End Get
        End Property

        Friend ReadOnly Property msg_projectsaved() As String
            Get
                Return ResourceManager.GetString("msg_projectsaved")
            End Get
        End Property

        Friend ReadOnly Property msg_romcreated() As String
            Get
                Return ResourceManager.GetString("msg_romcreated")
            End Get
        End Property

        Friend ReadOnly Property msg_romnotsaved() As String
            Get
                Return ResourceManager.GetString("msg_romnotsaved")
            End Get
        End Property

        Friend ReadOnly Property que_newrom() As String
            Get
                Return ResourceManager.GetString("que_newrom")
            End Get
        End Property

        Friend ReadOnly Property que_loadnewproject() As String
            Get
                Return ResourceManager.GetString("que_loadnewproject")
            End Get
        End Property

        Friend ReadOnly Property que_nodata_saverom() As String
            Get
                Return ResourceManager.GetString("que_nodata_saverom")
            End Get
        End Property

        Friend ReadOnly Property msg_reboot() As String
            Get
                Return ResourceManager.GetString("msg_reboot")
            End Get
        End Property

        Friend ReadOnly Property romcontent() As String
            Get
                Return ResourceManager.GetString("romcontent")
            End Get
        End Property
    End Module
End Namespace
