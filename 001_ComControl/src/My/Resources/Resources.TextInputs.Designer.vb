Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_new_6th_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_new_6th_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_new_6th_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_new_6th_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_new_6th_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_new_6th_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_remarks_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_remarks_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_remarks_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_remarks_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_remarks_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_remarks_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_transfer_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_transfer_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_transfer_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_transfer_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property tab_transfer_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_transfer_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_address_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_address_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_address_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_address_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_address_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_address_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_left_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_left_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_left_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_left_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_left_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_left_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_mid_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_mid_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_mid_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_mid_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_mid_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_mid_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_right_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_right_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_right_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_right_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_btm_right_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_btm_right_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_login_txt_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_login_txt_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_login_txt_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_login_txt_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_login_txt_s_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_login_txt_s_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_login_txt_s_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_login_txt_s_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_left_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_left_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_left_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_left_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_left_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_left_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_mid_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_mid_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_mid_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_mid_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_mid_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_mid_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_right_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_right_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_right_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_right_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_mid_right_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_mid_right_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_pass_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_pass_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_pass_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_pass_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_pass_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_pass_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_school_contact_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_school_contact_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_school_contact_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_school_contact_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_school_contact_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_school_contact_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_t_name_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_t_name_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_t_name_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_t_name_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_t_name_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_t_name_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_left_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_left_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_left_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_left_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_left_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_left_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_mid_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_mid_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_mid_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_mid_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_mid_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_mid_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_right_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_right_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_right_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_right_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_upper_right_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_upper_right_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_user_active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_user_active", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_user_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_user_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property text_input_user_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_input_user_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property テキストロゴ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テキストロゴ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 入学時の障害A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("入学時の障害A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 入学時の障害B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("入学時の障害B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 入学時の障害C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("入学時の障害C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 特別支援行動の記録B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("特別支援行動の記録B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 特別支援行動の記録C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("特別支援行動の記録C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 特支行動の記録A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("特支行動の記録A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 終了画面() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("終了画面", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 読込中() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("読込中", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた System.Drawing.Bitmap 型のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 起動画面() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("起動画面", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
