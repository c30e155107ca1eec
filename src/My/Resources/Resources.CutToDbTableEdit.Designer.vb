Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cut_32x32_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut_32x32_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cut_32x32_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut_32x32_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cut_32x32_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut_32x32_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cut_32x32_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut_32x32_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cut_32x32_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut_32x32_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cut_32x32_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut_32x32_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_24x24_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_24x24_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_First_32x32_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_First_32x32_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_24x24_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_24x24_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Last_32x32_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Last_32x32_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_24x24_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_24x24_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Next_32x32_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Next_32x32_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_24x24_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_24x24_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DB_Previous_32x32_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DB_Previous_32x32_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_16x16_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_16x16_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_125() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_125", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_175() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_175", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_225() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_225", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_250() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_250", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dbTable_Edit_32x32_scale_400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dbTable_Edit_32x32_scale_400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
