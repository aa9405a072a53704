Namespace Bootstrap
''' <summary>
''' Module members are implicitly Shared, so each field has one copy for the whole application and
''' any assignment is seen by every form afterward.
''' </summary>
Module Initializer
    ''' <summary>
    ''' Fields start as an empty string or zero, so a reader cannot tell an unset field from one
    ''' deliberately set to empty or zero.
    ''' </summary>
    Public FirstText As String = "" 'Таблица c текущей аналитикой
    Public SecondText As String = "" 'Таблица c архивной аналитикой
    Public ThirdText As String = "" 'SQL код определения расхождений между текущей таблицей и архивной за предыдущие 5 дней

    Public FirstCount As Integer = 0 'Номер_документа
    Public FlagOne As Boolean = False 'Вставка выполняется из галлереи
    Public FourthText As String = "" 'Группа объектов
    Public FifthText As String = "" 'Объект
    Public SixthText As String = "" 'Юрик / клиент в зависимости от компании

    'пакеты играющие роль отдельного состояния
    Public LongValue As Long = 0 'Пакет состояния - Состояние подотчета
    Public SeventhText As String = "" 'Дата документа

    Public SecondCount As Integer = 0 'код_техники_это_пакет_состояния_атрибута_Техника
    Public ThirdCount As Integer = 0 'код_техники
    Public EighthText As String = "" 'Серийный номер
    Public NinthText As String = "" 'Гаражный номер
    Public TenthText As String = "" 'Регистрационный номер

    Public EleventhText As String = "" 'текущий пользователь в распределении анализаторов ПЧ
    Public TwelfthText As String = "" 'выбранный пользователь в окне редактирования в распределении анализаторов ПЧ
    Public FourthCount As Integer = 0 'код_составной_техники (для пакетов состояния)

    Public FifthCount As Integer = 0 'код_типового_решения
    Public HasSelectedCard As Integer = 0 'количество в одном документе
    Public SelectedCardNumber As String = "" 'ссылка для открытия в браузере
    Public SelectedCardExpiryYear As String = "" 'куда подставлять какой-либо текст в браузере
    Public FifteenthText As String = "" 'что подставлять в браузере

    Public SelectedCardRow As Integer = 0 ' id классификатора инструкции
    Public SelectedCardSequence As String = "" ' наименование классификатора, в котором предусмотрена инструкция

    Public AccountNumber As String = ""
    Public StageId As Integer
    ''' <summary>
    ''' The discount in percent (3 means 3 %). The order screens compute the discount as
    ''' Int(amount * percent / 100).
    ''' </summary>
    Public DiscountPercent As Integer
End Module
End Namespace
