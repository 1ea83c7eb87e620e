''' <summary>
''' 枚举表示命令的状态机步骤
''' </summary>
Public Enum SP37CmdMode
    ''' <summary>
    ''' Values count up from 0 in this order, so adding, removing or moving any member, NULL2 and
    ''' NULL4 included, changes every later value.
    ''' </summary>
    Check_Genuine   '检查是否是正版的
    Switch_Normal_Mode  '转换到正常模式
    Test_Normal_Mode    '测试是否是正常模式
    Switch_Download_Mode    '转换到下载模式
    Test_Download_Mode  '测试是否是下载模式
    Download_Line_Data  '下载一行数据
    Erase_Ship  '擦除芯片
    Lock_Ship   '锁定芯片
    Check_CRC   '检查CRC
    Check_Lock  '检查是否锁定
    GetPressureData '获取芯片压力
    GetTemperatureData  '获取芯片温度
    GetAccelerateData   '获取芯片加速度
    GetvoltageData  '获取芯片电压
    GetBinLineData  '采集一行原始数据
    GetChipID   '读取芯片ChipID
    NULL2
    DownloadOffline_Data    '下载离线的数据段
    DownloadOffline_Config  '下载离线的配置段
    DownloadOffline_WriteLimitTimes '写离线文件的执行次数变量
    DownloadOffline_ReadLimitTimes  '读离线文件的执行次数变量
    Write_Licience  '下载校验码
    GetBoardDeviceID    '获取端口板的ID号
    NULL4
    SystemReboot    '系统重新启动
    GetBoardVersion '获取端口板的版本号
    EnterBoardUpdateMode    '进入端口板升级模式
    EraseBoardCode  '擦除端口板BootLoader芯片
    ReadALineCodeFromBoard  '从端口板固件中读取一行数据
    WriteALineCodeToBoard   '向端口板固件中写入一行数据
    ReadHeplerFUN
End Enum

''' <summary>
''' No is 0, so an unset YesOrNo reads as No.
''' </summary>
Public Enum YesOrNo
    No
    Yes
End Enum
