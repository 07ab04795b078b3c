''' <summary>
''' ウイザードの進み具合（M_SYSTEM.WizardStep、新年度は M_KANRI.StepNo）。
''' 値は最後に終えたステップの番号で、次は Dispatch(値 + 1) から再開する。
''' </summary>
Public Enum WizardStep
    ''' <summary>まだ始めていない</summary>
    Non = -1
    ''' <summary>初期設定の 8 ステップを終えた（以後はクラス編成で年度を進める）</summary>
    クラス編成 = 8
End Enum
