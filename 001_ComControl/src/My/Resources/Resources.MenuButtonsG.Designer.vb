Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_CI_display_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_CI_display_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_CI_display_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_CI_display_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_class_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_class_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_class_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_class_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_class_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_class_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_format_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_format_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_format_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_format_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_format_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_format_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_POV_act_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_POV_act_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_POV_act_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_POV_act_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_POV_act_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_POV_act_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_school_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_school_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_school_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_school_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_school_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_school_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_startpass_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_startpass_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_startpass_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_startpass_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_startpass_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_startpass_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_teacher_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_teacher_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_teacher_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_teacher_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_teacher_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_teacher_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_back_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_back_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_back_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_back_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_back_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_back_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_cancel_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_cancel_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_cancel_icon_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_cancel_icon_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_cancel_icon_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_cancel_icon_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_cancel_icon_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_cancel_icon_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_cancel_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_cancel_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_cancel_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_cancel_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_clear_search_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_clear_search_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_clear_search_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_clear_search_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_clear_search_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_clear_search_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_close_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_close_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_close_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_close_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_close_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_close_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_delete_child_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_delete_child_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_delete_child_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_delete_child_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_delete_child_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_delete_child_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_not_save_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_not_save_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_not_save_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_not_save_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_not_save_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_not_save_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_search_clear_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_search_clear_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_search_clear_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_search_clear_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_search_clear_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_search_clear_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_shutdown_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_shutdown_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_shutdown_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_shutdown_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_g_shutdown_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_g_shutdown_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_1_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_1_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_1_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_1_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_1_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_1_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_2_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_2_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_2_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_2_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_2_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_2_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_3_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_3_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_3_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_3_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_3_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_3_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_4_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_4_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_4_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_4_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_4_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_4_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_5_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_5_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_5_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_5_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_5_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_5_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_6_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_6_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_6_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_6_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form1_6_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form1_6_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_1_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_1_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_1_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_1_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_1_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_1_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_2_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_2_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_2_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_2_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_2_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_2_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_3_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_3_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_3_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_3_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_3_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_3_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_4_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_4_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_4_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_4_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_4_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_4_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_5_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_5_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_5_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_5_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_5_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_5_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_6_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_6_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_6_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_6_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_6_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_6_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_7_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_7_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_7_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_7_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_7_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_7_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_8_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_8_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_8_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_8_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_8_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_8_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_9_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_9_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_9_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_9_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_form2_9_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_form2_9_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_t_name_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_t_name_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_t_name_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_t_name_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_edit_t_name_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_edit_t_name_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_to_page1_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_to_page1_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  尋找 System.Drawing.Bitmap 類型的已當地語系化資源。
        '''</summary>
        Friend ReadOnly Property btn_m_gn_to_page1_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_gn_to_page1_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
