#!/usr/bin/env python3
"""Writes the placeholder images and the .resx files that embed them.

Not part of the build: the images and .resx files it writes are committed, and `dotnet build`
embeds them (ResXFileRef + GenerateResourceUsePreserializedResources, Directory.Build.props).
Rerun it after adding a name to a part's My/Resources/Resources*.Designer.vb:
    python3 001_ComControl/src/Resources/make_placeholders.py      (from the repository root;
needs ImageMagick's `convert`). Each image is a flat fill with its name written small; the fill
tells the state (nml, hover, press, inact, active/on, off) and the size is the one the layout
uses (the designers' control sizes), else a size by the name's prefix.
"""
import glob, os, re, subprocess

ROOT = os.path.abspath(os.path.join(os.path.dirname(__file__), '..', '..', '..'))

# Names the code asks for by string but no property declares: resource name -> image file (or
# None for an image of its own). Callers in 001/008/010/013; see the resx comments.
EXTRA_001 = {
    'btn_m_p_system_setup_pushed': 'btn_m_p_system_setup_press',  # 001 ComYorokuFormL
    'btn_m_g_camcel_hover': 'btn_m_g_cancel_hover',                # 010 F_Announce
    'btn_m_g_camcel_press': 'btn_m_g_cancel_press',                # 010 F_Announce
    'btn_m_b_change_inact': None,                                  # 013 F_Step8
    'btn_m_g_delete_child_inact': None,                            # 008 F_JidoKihon.2
}

STATES = ('nml', 'hover', 'press', 'pushed', 'inact', 'active', 'selected', 'on', 'off')

# Sizes the designers give the controls showing these images (buttons and pictures take the
# image's size), by name less its state suffix.
SIZES = {
    'bkg_hdr_01': (564, 64), 'bkg_hdr_02': (564, 64), 'bkg_main': (1140, 693),
    'bkg_plate_green_1': (860, 598), 'bkg_plate_green_start_pass': (380, 256),
    'bkg_step4': (318, 20), 'bkg_step8': (440, 20), 'bkg_trans_btm': (740, 16),
    'bkg_trans_mid': (740, 16), 'bkg_trans_up_plane': (740, 32),
    'btn_b_export_CI': (322, 55), 'btn_b_export_line1': (302, 33), 'btn_b_export_line9': (302, 33),
    'btn_b_export_list': (302, 33), 'btn_b_load_himawari': (320, 55), 'btn_l_b_format': (290, 43),
    'btn_l_g_back': (150, 43), 'btn_l_p_complete': (150, 43), 'btn_l_p_launch': (180, 43),
    'btn_l_p_login': (180, 43), 'btn_l_p_next': (150, 43), 'btn_l_p_reg_login': (260, 43),
    'btn_l_p_skip': (240, 43), 'btn_l_p_start': (180, 43), 'btn_m_b_1st': (126, 33),
    'btn_m_b_2nd': (126, 33), 'btn_m_b_3rd': (126, 33), 'btn_m_b_4th': (126, 33),
    'btn_m_b_5th': (126, 33), 'btn_m_b_6th': (126, 33), 'btn_m_b_change': (100, 33),
    'btn_m_b_choice': (130, 33), 'btn_m_b_edit_list': (190, 33), 'btn_m_b_load_CI': (210, 33),
    'btn_m_b_manual_backup': (282, 33), 'btn_m_b_recover': (282, 33),
    'btn_m_b_search_detail': (104, 33), 'btn_m_b_select_delete': (282, 33),
    'btn_m_g_cancel': (120, 33), 'btn_m_g_cancel_icon': (154, 33), 'btn_m_g_close': (98, 33),
    'btn_m_g_delete_child': (200, 33), 'btn_m_g_not_save': (154, 33),
    'btn_m_g_search_clear': (134, 33), 'btn_m_g_shutdown': (272, 33),
    'btn_m_o_add_child': (190, 33), 'btn_m_o_add_class': (150, 33),
    'btn_m_o_add_school': (150, 33), 'btn_m_o_add_teacher': (150, 33),
    'btn_m_p_back_menu': (150, 33), 'btn_m_p_h_teacher': (182, 33), 'btn_m_p_logout': (122, 33),
    'btn_m_p_manager': (182, 33), 'btn_m_p_ok': (134, 33), 'btn_m_p_print_form1': (130, 33),
    'btn_m_p_print_form2': (130, 33), 'btn_m_p_save_back': (140, 33), 'btn_m_p_save': (154, 33),
    'btn_m_p_suspend': (154, 33), 'btn_m_p_system_setup': (166, 33), 'btn_m_y_delete': (80, 33),
    'btn_m_y_output_exl': (130, 33), 'btn_m_y_print': (90, 33), 'btn_m_y_q_admin': (120, 33),
    'btn_o_left': (32, 32), 'btn_o_right': (32, 32), 'btn_s_p_suspend': (131, 23),
    'btn_t_name': (396, 59), 'btn_t_name_selected': (396, 59),
    'ckbox_s': (32, 20), 'ckbox_l': (52, 32), 'radio_btn': (26, 26),
    'icon_check': (26, 26), 'icon_hdr_admin': (50, 20), 'icon_hdr_class_teacher': (50, 20),
    'icon_improve_256': (106, 106), 'icon_improve_48': (48, 48),
    'icon_start_pass_himawari': (56, 56), 'icon_step_current': (30, 30),
    'icon_step_finished': (30, 30), 'icon_step_line_01': (44, 8), 'icon_step_line_02': (84, 8),
    'icon_title_circle': (14, 14), 'line_horizontal_separate': (499, 7),
    'line_vertical_separate': (7, 34), 'line_vertical_separate_dot': (7, 17),
    'tab_1st': (90, 40), 'tab_2nd': (90, 40), 'tab_3rd': (90, 40), 'tab_4th': (90, 40),
    'tab_5th': (90, 40), 'tab_6th': (90, 40), 'tab_admission': (144, 37),
    'tab_basic_information': (144, 37), 'tab_graduate': (144, 37), 'tab_moving_out': (144, 37),
    'tab_remarks': (144, 37), 'tab_transfer': (144, 37), 'text_input_login_txt': (396, 59),
    'text_input_login_txt_s': (300, 59), 'テキストロゴ': (222, 40), '終了画面': (340, 151),
    '起動画面': (340, 151), '読込中': (340, 151),
    # 014's own resources
    'CheckBoxUncheck_14x': (14, 14), 'Font_16x': (16, 16), 'PencilAngled_16xLG': (16, 16),
    'Table_16x': (16, 16), 'アイコン48': (48, 48),
    # 003's own resources (spread cells)
    'btn_gn_edit': (56, 22), 'icon_list_check': (16, 16), 'icon_tenshutsu': (16, 16),
}

# Sizes by prefix for names no designer shows (first match wins).
RULES = [
    (r'^bkg_plate_.*_(upper|mid|btm)_(left|mid|right)$', (16, 16)),
    (r'^text_input_(upper|mid|btm)_(left|mid|right)_', (8, 8)),
    (r'^bkg_trans_up_', (740, 32)), (r'^bkg_trans_', (740, 16)),
    (r'^bkg_plate_green_menu_', (380, 256)), (r'^bkg_plate_', (860, 598)),
    (r'^bkg_step', (318, 20)), (r'^bkg_', (240, 60)),
    (r'^btn_l_', (180, 43)), (r'^btn_m_', (150, 33)), (r'^btn_s_', (131, 23)),
    (r'^btn_b_', (302, 33)), (r'^btn_', (120, 40)),
    (r'^tab_new_', (90, 40)), (r'^tab_', (144, 37)),
    (r'^text_input_(address|school_contact)', (300, 33)), (r'^text_input_', (396, 59)),
    (r'^pulldown_[sl]_right', (20, 28)), (r'^pulldown_[sl]_', (8, 28)),
    (r'^pulldown_triangle', (12, 8)), (r'^pulldown_', (20, 20)),
    (r'^P_', (42, 20)), (r'^icon_step_no_', (38, 38)), (r'^icon_tenn', (16, 16)),
    (r'^icon_', (48, 48)), (r'^line_vertical_', (7, 34)), (r'^line_', (499, 7)),
    (r'', (200, 100)),
]

# Fill and text colour by state; names with no state suffix by kind.
FILLS = {
    'nml': ('#3d6fb6', 'white'), 'hover': ('#7fa8e6', 'black'), 'press': ('#1d3a66', 'white'),
    'pushed': ('#1d3a66', 'white'), 'inact': ('#a6a6a6', '#404040'),
    'active': ('#e08a1e', 'black'), 'selected': ('#e08a1e', 'black'),
    'on': ('#e08a1e', 'black'), 'off': ('#dcdcdc', 'black'),
    'icon': ('#4f9d55', 'white'), 'bkg': ('#e4eee0', '#335533'), 'line': ('#8a8a8a', 'white'),
    'other': ('#c7b8e8', 'black'),
}
CJK_FONT = '/usr/share/fonts/truetype/droid/DroidSansFallbackFull.ttf'


def split(name):
    m = re.match(r'(.*)_(%s)$' % '|'.join(STATES), name)
    return (m.group(1), m.group(2)) if m else (name, None)


def size_of(name):
    base, _ = split(name)
    for key in (name, base):
        if key in SIZES:
            return SIZES[key]
    return next(s for pat, s in RULES if re.search(pat, name))


def fill_of(name):
    _, state = split(name)
    if state:
        return FILLS[state]
    kind = 'icon' if name.lower().startswith('icon') else name.split('_')[0]
    return FILLS.get(kind, FILLS['other'])


def image(name, path, ico=False):
    w, h = size_of(name)
    bg, fg = FILLS['icon'] if ico else fill_of(name)
    pt = max(5, min(7, h * 0.4))
    # Pango falls back to a CJK font for the Japanese names.
    cmd = ['convert', '-size', f'{w}x{h}', f'xc:{bg}', '-fill', 'none', '-stroke', '#00000060',
           '-draw', f'rectangle 0,0 {w - 1},{h - 1}', '-stroke', 'none',
           '(', '-background', 'none', '-fill', fg, '-font', 'DejaVu Sans', '-pointsize', str(pt),
           '-size', f'{max(w - 4, 1)}x', '-define', 'pango:wrap=char',
           f'pango:<span insert_hyphens="false">{name}</span>', ')',
           '-geometry', '+2+0', '-composite', '-strip', '-depth', '8']
    if ico:
        cmd += ['-define', 'icon:auto-resize=48,32,16', path]
    else:
        cmd += ['-define', 'png:exclude-chunks=date,time', 'PNG24:' + path]
    for attempt in range(5):  # convert's pango coder now and then aborts; a rerun passes
        if subprocess.run(cmd).returncode == 0:
            return
    raise RuntimeError('convert failed for ' + name)


HEAD = '''<?xml version="1.0" encoding="utf-8"?>
<root>
  <!-- Written by 001_ComControl/src/Resources/make_placeholders.py: placeholder images. -->
  <resheader name="resmimetype"><value>text/microsoft-resx</value></resheader>
  <resheader name="version"><value>2.0</value></resheader>
  <resheader name="reader"><value>System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
  <resheader name="writer"><value>System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
  <assembly alias="System.Windows.Forms" name="System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" />
'''
TYPES = {'png': 'System.Drawing.Bitmap', 'ico': 'System.Drawing.Icon'}


def write_resx(path, entries):
    """entries: (resource name, file path relative to the .resx, comment or None)."""
    out = [HEAD]
    for name, rel, note in entries:
        t = TYPES[rel.rsplit('.', 1)[1]]
        if note:
            out.append(f'  <!-- {note} -->\n')
        out.append(f'  <data name="{name}" type="System.Resources.ResXFileRef, System.Windows.Forms">'
                   f'<value>{rel};{t}, System.Drawing, Version=4.0.0.0, Culture=neutral, '
                   f'PublicKeyToken=b03f5f7f11d50a3a</value></data>\n')
    out.append('</root>\n')
    with open(path, 'w', encoding='utf-8', newline='\n') as f:
        f.write(''.join(out))


def declared(src):
    """(name, 'png'|'ico') for every property of the part's My/Resources/Resources*.Designer.vb."""
    names = []
    for f in sorted(glob.glob(os.path.join(src, 'My', 'Resources', 'Resources*.Designer.vb'))):
        text = open(f, encoding='utf-8-sig').read()
        for m in re.finditer(r'As System\.Drawing\.(Bitmap|Icon)\s+Get\s+Dim obj As Object = '
                             r'ResourceManager\.GetObject\("([^"]+)"', text):
            names.append((m.group(2), 'ico' if m.group(1) == 'Icon' else 'png'))
    return names


def part(folder, extra=None, forms=(), form_icon=None):
    src = os.path.join(ROOT, folder, 'src')
    img = os.path.join(src, 'Resources')
    os.makedirs(img, exist_ok=True)
    entries = []
    for name, ext in sorted(declared(src), key=lambda e: e[0].lower()):
        image(name, os.path.join(img, f'{name}.{ext}'), ico=(ext == 'ico'))
        entries.append((name, f'../../Resources/{name}.{ext}', None))
    for name, same_as in (extra or {}).items():
        if same_as is None:
            image(name, os.path.join(img, name + '.png'))
        entries.append((name, f'../../Resources/{same_as or name}.png',
                        'used by name in the code; no property declares it'))
    write_resx(os.path.join(src, 'My', 'Resources', 'Resources.resx'), entries)
    if forms:
        if not os.path.exists(os.path.join(img, form_icon)):
            image(form_icon.rsplit('.', 1)[0], os.path.join(img, form_icon), ico=True)
        for form in forms:
            write_resx(os.path.join(src, form + '.resx'),
                       [('$this.Icon', 'Resources/' + form_icon, None)])
    print(folder, len(entries), 'resources')


if __name__ == '__main__':
    part('001_ComControl', EXTRA_001, forms=('ComForm', 'ComYorokuForm'), form_icon='app.ico')
    part('003_ComSpread')
    part('014_PRJYorokuSakusei', forms=('F_YorokuSakusei',), form_icon='通知表作成アイコン.ico')
