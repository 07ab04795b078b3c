Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    Partial Friend Module Resources
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_l_p_reg_login_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_l_p_reg_login_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_l_p_reg_login_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_l_p_reg_login_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_l_p_skip_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_l_p_skip_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_l_p_skip_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_l_p_skip_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_l_p_skip_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_l_p_skip_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_l_p_start_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_l_p_start_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_l_p_start_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_l_p_start_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_l_p_start_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_l_p_start_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_1st_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_1st_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_1st_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_1st_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_1st_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_1st_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_2nd_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_2nd_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_2nd_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_2nd_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_2nd_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_2nd_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_3rd_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_3rd_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_3rd_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_3rd_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_3rd_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_3rd_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_4th_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_4th_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_4th_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_4th_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_4th_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_4th_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_5th_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_5th_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_5th_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_5th_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_5th_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_5th_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_6th_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_6th_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_6th_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_6th_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_6th_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_6th_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_area_group_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_area_group_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_area_group_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_area_group_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_area_group_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_area_group_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_change_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_change_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_change_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_change_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_change_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_change_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_change_year_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_change_year_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_change_year_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_change_year_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_change_year_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_change_year_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_choice_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_choice_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_choice_inact() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_choice_inact", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_choice_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_choice_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_choice_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_choice_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_confirm_class_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_confirm_class_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_confirm_class_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_confirm_class_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_confirm_class_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_confirm_class_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_edit_list_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_edit_list_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_edit_list_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_edit_list_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_edit_list_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_edit_list_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_emergency_contact_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_emergency_contact_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_emergency_contact_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_emergency_contact_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_emergency_contact_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_emergency_contact_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_export_log_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_export_log_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_export_log_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_export_log_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_export_log_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_export_log_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_load_CI_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_load_CI_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_load_CI_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_load_CI_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_load_CI_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_load_CI_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_load_csv_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_load_csv_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_load_csv_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_load_csv_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_load_csv_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_load_csv_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_make_csv_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_make_csv_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_make_csv_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_make_csv_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_make_csv_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_make_csv_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_manual_backup_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_manual_backup_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_manual_backup_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_manual_backup_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_manual_backup_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_manual_backup_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new_version_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new_version_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new_version_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new_version_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new_version_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new_version_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new1st_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new1st_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new1st_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new1st_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new1st_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new1st_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new2nd_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new2nd_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new2nd_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new2nd_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new2nd_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new2nd_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new3rd_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new3rd_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new3rd_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new3rd_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new3rd_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new3rd_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new4th_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new4th_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new4th_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new4th_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new4th_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new4th_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new5th_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new5th_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new5th_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new5th_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new5th_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new5th_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new6th_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new6th_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new6th_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new6th_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_new6th_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_new6th_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_opt_database_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_opt_database_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_opt_database_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_opt_database_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_opt_database_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_opt_database_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_recover_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_recover_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_recover_inact() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_recover_inact", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_recover_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_recover_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_recover_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_recover_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_school_contact_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_school_contact_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_school_contact_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_school_contact_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_school_contact_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_school_contact_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_search_detail_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_search_detail_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_search_detail_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_search_detail_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_search_detail_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_search_detail_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_select_delete_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_select_delete_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_select_delete_nml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_select_delete_nml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_select_delete_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_select_delete_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  ローカライズされた 型 System.Drawing.Bitmap のリソースを検索します。
        '''</summary>
        Friend ReadOnly Property btn_m_b_set_CI_display_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_m_b_set_CI_display_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
    End Module
End Namespace
