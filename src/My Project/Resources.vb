Namespace My.Resources

    ''' <summary>The project's own resources.</summary>
    Friend Module Resources

        ''' <summary>The picture on the Process Now buttons (a blank placeholder).</summary>
        Friend ReadOnly Property SaveAsPDF1 As System.Drawing.Bitmap
            Get
                Using stream = GetType(Resources).Assembly.GetManifestResourceStream("SaveAsPDFProProp.SaveAsPDF1.png")
                    Return New System.Drawing.Bitmap(System.Drawing.Image.FromStream(stream))
                End Using
            End Get
        End Property

    End Module

End Namespace
