''' <summary>
''' Serves the tip-of-the-day texts to frmTip, one at a time, by index. GetTip moves the shared
''' CurTip by a signed step and clamps it to the array bounds. It then returns that tip and enables
''' or disables frmTip's backward button (Button1) and forward button (cmdNextTip) to match the
''' position. Because CurTip is a module-level field, the position persists between calls. A call
''' with a step of 0 just returns the current tip and refreshes the button states.
''' </summary>
Module Tips
    Public Function GetTip(ByVal Direction As Integer) As String
        ' The step is applied before clamping, so any size of jump is allowed, and out-of-range
        ' results are pulled back to the nearest end below.
        CurTip += Direction
        ' Both buttons are re-enabled first, so a move away from an end restores them; the checks
        ' below then disable only the one at the end that was reached.
        frmTip.Button1.Enabled = True
        frmTip.cmdNextTip.Enabled = True
        If CurTip <= 0 Then
            CurTip = 0
            frmTip.Button1.Enabled = False
        End If
        ' With the 17 tips, the last index is 16: from CurTip 14 a step of +5 gives 19, which is
        ' clamped to 16 and disables cmdNextTip. A one-element array would hit both checks and
        ' leave both buttons disabled.
        If CurTip >= TipsText.Length - 1 Then
            CurTip = TipsText.Length - 1
            frmTip.cmdNextTip.Enabled = False
        End If
        ' The function-name assignment sets the return value from the clamped index, which is
        ' always within bounds.
        GetTip = TipsText(CurTip)
    End Function
    ''' <summary>
    ''' Public flag that starts True; other code can set it to switch tip display on or off.
    ''' </summary>
    Public ShowTipsOfTheDay As Boolean = True
    ''' <summary>
    ''' Shared current index into TipsText; it starts at the first tip and keeps its value between
    ''' GetTip calls.
    ''' </summary>
    Public CurTip As Integer = 0
    ''' <summary>
    ''' Russian-language hints about the program's settings, groups, limits and modes. Their order
    ''' is the browsing order, and the clamping in GetTip depends on this array's length.
    ''' </summary>
    Private TipsText() As String = { _
    "Для того чтобы TI speed Director делил скорость поровну, необходимо всем пользователям задать ограничения скорости равные ширене канала." & vbNewLine & _
        "PS: Пользователи, у которых не установлены жёсткие ограничения, игнорируются программой.", _
    "TI speed Director работает только с теми пользователями, которые находятся в какой-либо группе. Пользователи без групп программой игнорируются.", _
    "Для того чтобы TI speed Director стартовал в фоне вместе с операционной системой, даже когда в Windows не осуществлён вход, включите режим сервиса в окне настроек.", _
    "Для более полного использования полосы пропусканя рекомендуется включить режим экономии канала в настройках программы.", _
    "Для обеспечения быстрого открытия страниц есть опция Комфортный сёрфинг. Она позволяет кратковременно повышать ограничения скорости пользователя для более быстрого отображения веб-страниц. Включение опции осуществляется в окне настроек.", _
    "Обратите внимание! При включении опци Комфортный сёрфинг устанавливаемые ограрничения всем пользователям возрастут. Это специфика работы данной опции. По мере увеличения скорости пользователя и времени его активности, ограничения уменьшатся.", _
    "Вы можете использовать TI speed Director для наблюдения за активностью пользователей, ведь TI speed Director является хорошей заменой стандартной консоли администрирования Траффик Инспектора. Для этого необходимо запустить TI speed Director с ключом /ViewMode", _
    "Чтобы отдать пользователю весь свободный канал, необходимо сделать его VIP-пользователем. Для этого необходимо в окне установки лимитов (двойной клик по пользователю) установить галочку VIP-ползователь.", _
    "Для того чтобы программа не устанавливала пользователю ограничений, необходимо в настройках лимитов задать их равными 0", _
    "Для выбора пользовательских групп, с которыми будет работать TI speed Director, воскользуйтесь вкладкой Группы в окне настроек.", _
    "Можно изменить группу пользователю по расписанию. Для включение опции зайдите в Установки пользователя и нажмите Смена тарифа. В открывшимя окне выберите дату и нужную группу.", _
    "Опция Брать лимиты из групп позволяет при перемещении пользователя по группам автоматически назначать ему те ограничения, какие есть у большинства в группе. Вместе с опцией изменения группы по расписанию позволяет автоматически менять тариф пользователю.", _
    "Если запустить программу с ключом /ViewMode, то она не будет устанавливать ограничения пользователям и будет работать в режиме просмотра.", _
    "Если после запуска TI speed Director вы заметили, что при работе через прокси или NAT у пользователей теряются пакеты, необходимо в консоле администрирования Трафик Инспектора (на первой странице) увеличить лимиты буфера в пакетах и максимальное время задержки.", _
    "Для экономии места и ресурсов компьютера вы можете отключить запись логов. Сделать это можно в окне настроек на вкладке 'Дополнительно'.", _
    "Вы можете создавать карты оплаты, печатать и раздавать их пользователям. Для активации их пользователям придётся использовать TI speed Agent (аналог агента Трафик Инспектора). После установки TI speed Agent-а агента Трафик Инспектора можно удалить.", _
    "Вы можете создавать свой дизайн для TI speed Agent. Чтобы войти в дизайнер агента передите на вкладку 'Агент' в окне настроек и нажмите 'Создать дизайн'. " _
    }
End Module
