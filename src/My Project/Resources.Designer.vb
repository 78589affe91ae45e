Namespace My.Resources

    'Strongly typed access to the project's resources (My Project/Resources.resx).
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LUME_20R_software.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        'The CCT/Duv chart that PictureBox1 shows.
        Friend ReadOnly Property p4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("p4"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
