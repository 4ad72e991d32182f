using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using global::NorleNix.HmiCode;
using global::NorleNix;

namespace HGM4000N
{
    public partial class Frm_GenStatus_4000N : System.Windows.Forms.Form
    {
        private void GetAlarmStr(ref List<string> StrList, byte DataB, byte startID, byte endID, string[] Str_C, string[] Str_TW, string[] Str_E, int FlexFlag = -1)
        {
            for (byte i = startID, loopTo = endID; i <= loopTo; i++)
            {
                if (SharedFun.BitByteN(DataB, i))
                {
                    if (FlexFlag == -1)
                    {
                        StrList.Add(SharedFun.GetLanString(i, Str_C, Str_TW, Str_E));
                    }
                    else
                    {
                        switch (FlexFlag)
                        {
                            case 4:
                                {
                                    if (i == 6)
                                    { switch (Define_4000N.BigConfig_1000.ConfigList[79].IndataValue & 0xFF)
                                        {
                                            case (int)configFlexible.PressureFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(6), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }

                                            case (int)configFlexible.TemperatureFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(7), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }

                                            case (int)configFlexible.LevelFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(8), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }
                                        }
                                    }
                                    else if (i == 7)
                                    { switch (Define_4000N.BigConfig_1000.ConfigList[79].IndataValue & 0xFF)
                                        {
                                            case (int)configFlexible.PressureFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(9), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }

                                            case (int)configFlexible.TemperatureFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(10), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }

                                            case (int)configFlexible.LevelFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(11), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }
                                        }
                                    }

                                    else
                                        StrList.Add(SharedFun.GetLanString(i, Str_C, Str_TW, Str_E));
                                    break;
                                }

                            case 5:
                                {
                                    if (i == 7)
                                    { switch (Define_4000N.BigConfig_1000.ConfigList[79].IndataValue & 0xFF)
                                        {
                                            case (int)configFlexible.PressureFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(0), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }

                                            case (int)configFlexible.TemperatureFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(1), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }

                                            case (int)configFlexible.LevelFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(2), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }
                                        }
                                    }

                                    else
                                        StrList.Add(SharedFun.GetLanString(i, Str_C, Str_TW, Str_E));
                                    break;
                                }

                            case 10:
                                {
                                    if (i == 0)
                                    { switch (Define_4000N.BigConfig_1000.ConfigList[79].IndataValue & 0xFF)
                                        {
                                            case (int)configFlexible.PressureFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(3), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }

                                            case (int)configFlexible.TemperatureFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(4), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }

                                            case (int)configFlexible.LevelFlexSensor:
                                                {
                                                    StrList.Add(SharedFun.GetLanString((byte)(5), ParaSet_4000N.FlexSensorStr_C, ParaSet_4000N.FlexSensorStr_TW, ParaSet_4000N.FlexSensorStr_E));
                                                    break;
                                                }
                                        }
                                    }

                                    else
                                        StrList.Add(SharedFun.GetLanString(i, Str_C, Str_TW, Str_E));
                                    break;
                                }
                        }
                    }
                }
            }
        }

        private void SetInitEngineStrongInfo()
        {
            this.Label1.Text = "- - -";
            this.Label2.Text = "- - -";
            this.Label6.Text = "- - -";
            this.Label4.Text = "- - -";
            this.Label5.Text = "- - -";
            this.Label38.Text = "- - -";
            this.Label3.Text = "- - -";
            this.Label40.Text = "- - -";
            this.Label7.Text = "- - -";
            this.Label8.Text = "- - -";
        }

        #region "图片控件的事件"
        // 控制开关的事件

        private void PictureBox23_MouseDown(object sender, MouseEventArgs e)
        {
            var pic = (PictureBox)sender;
            pic.BackColor = Color.FromArgb(100, 172, 0, 247);
        }

        private void PictureBox23_MouseEnter(object sender, EventArgs e)
        {
            var pic = (PictureBox)sender;
            pic.BackColor = Color.FromArgb(50, 172, 0, 247);
            pic.Cursor = Cursors.Hand;
            // 开机的事件
            string PcName = pic.Name;
            if (Operators.CompareString(PcName, this.PictureBox27.Name, false) == 0)
            {
                this.SetTip(ref pic, "开机", "開機", "Start");
            }
            // 停机
            else if (Operators.CompareString(PcName, this.PictureBox28.Name, false) == 0)// 停机
            {
                this.SetTip(ref pic, "停机", "停機", "Stop");
            }
            // 自动
            else if (Operators.CompareString(PcName, this.PictureBox25.Name, false) == 0)// 自动
            {
                this.SetTip(ref pic, "自动", "自動", "Auto");
            }
            // 手动
            else if (Operators.CompareString(PcName, this.PictureBox26.Name, false) == 0)// 手动
            {
                this.SetTip(ref pic, "手动", "手動", "Manual");
            }
            // 市电合分闸
            else if (Operators.CompareString(PcName, this.PictureBox23.Name, false) == 0)// 市电合分闸
            {
                this.SetTip(ref pic, "市电合/分闸", "市電合/分閘", "Mains Open/Close");
            }
            // 发电合分闸
            else if (Operators.CompareString(PcName, this.PictureBox24.Name, false) == 0)// 发电合分闸
            {
                this.SetTip(ref pic, "发电合/分闸", "發電合/分閘", "Gen Open/Close");
            }
            else if (Operators.CompareString(PcName, this.PictureBox33.Name, false) == 0)// 合闸
            {
                this.SetTip(ref pic, "合闸", "合閘", "Open");
            }
            else if (Operators.CompareString(PcName, this.PictureBox29.Name, false) == 0)// 分闸
            {
                this.SetTip(ref pic, "分闸", "分閘", "Close");
            }
        }

        private void PictureBox23_MouseLeave(object sender, EventArgs e)
        {
            var pic = (PictureBox)sender;
            pic.BackColor = Color.Transparent;
        }

        private void PictureBox23_MouseUp(object sender, MouseEventArgs e)
        {
            var pic = (PictureBox)sender;
            pic.BackColor = Color.FromArgb(50, 172, 0, 247);
        }

        private void SetInputPic(byte Bit, byte N, PictureBox Pbox)
        {
            {
                if (SharedFun.BitByteN(Bit, N))
                    Pbox.Image = global::HGM4000N.My.Resources.Resources.开关_合;
                else
                    Pbox.Image = global::HGM4000N.My.Resources.Resources.开关_断;
            }
        }

        private void SetOutputPic(byte Bit, byte N, PictureBox Pbox)
        {
            {
                if (SharedFun.BitByteN(Bit, N))
                    Pbox.Image = global::HGM4000N.My.Resources.Resources.LED亮;
                else
                    Pbox.Image = global::HGM4000N.My.Resources.Resources.Green_Ulight;
            }
        }

        /// <summary>
        ///  自动
        /// </summary>
        private void PictureBox25_Click(object sender, EventArgs e)
        {
            Common.ComCmd.RemoteControl = ((byte)IEnums.RemoteControl.AutoMode);
        }

        /// <summary>
        ///  市电合分闸
        /// </summary>
        private void PictureBox23_Click(object sender, EventArgs e)
        {
            Common.ComCmd.RemoteControl = ((byte)IEnums.RemoteControl.LoadMainsSwitch);
        }

        /// <summary>
        ///  开机
        /// </summary>
        private void PictureBox27_Click(object sender, EventArgs e)
        {
            Common.ComCmd.RemoteControl = ((byte)IEnums.RemoteControl.StartEngine);
        }

        /// <summary>
        ///  手动
        /// </summary>
        private void PictureBox26_Click(object sender, EventArgs e)
        {
            Common.ComCmd.RemoteControl = ((byte)IEnums.RemoteControl.ManualMode);
        }

        /// <summary>
        ///  停机
        /// </summary>
        private void PictureBox28_Click(object sender, EventArgs e)
        {
            Common.ComCmd.RemoteControl = ((byte)IEnums.RemoteControl.StopEngine);
        }

        /// <summary>
        ///  发电合分闸
        /// </summary>
        private void PictureBox24_Click(object sender, EventArgs e)
        {
            Common.ComCmd.RemoteControl = ((byte)IEnums.RemoteControl.LoadGenSwitch);
        }

        /// <summary>
        ///  合闸
        /// </summary>
        private void PictureBox33_Click(object sender, EventArgs e)
        {
            Common.ComCmd.RemoteControl = ((byte)IEnums.RemoteControl.LoadMainsSwitch);
        }

        /// <summary>
        ///  分闸
        /// </summary>
        private void PictureBox29_Click(object sender, EventArgs e)
        {
            Common.ComCmd.RemoteControl = ((byte)IEnums.RemoteControl.LoadGenSwitch);
        }
        #endregion

        #region "窗体缩放处理"
        private void Linguister()
        {
            if (Common.Language == Common._Language.CN)
            {
                this.GroupBox2.Text = "发动机信息";
                this.Label110.Text = "发动机转速";
                this.Label113.Text = "电池电压";
                this.Label114.Text = "D+电压";
                this.GroupBox1.Text = "传感器信息";
                this.Label27.Text = "发动机温度";
                this.Label28.Text = "机油压力";
                this.Label29.Text = "燃油位";
                this.Label31.Text = "可编程传感器";
                this.GroupBox11.Text = "发动机增强信息";
                this.Label104.Text = "冷却液压力";
                this.Label105.Text = "燃油压力";
                this.Label107.Text = "涡轮压力";
                this.Label109.Text = "进气口温度";
                this.Label108.Text = "排气口温度";
                this.Label37.Text = "冷却液位";
                this.Label106.Text = "燃油温度";
                this.Label39.Text = "机油温度";
                this.Label112.Text = "燃油消耗";
                this.Label111.Text = "累计燃油消耗";
                this.GroupBox13.Text = "报警";
                this.Label43.Text = "停机报警";
                this.Label46.Text = "警告";
                this.GroupBox17.Text = "输入口";
                this.Label56.Text = "输入口 1";
                this.Label66.Text = "输入口 2";
                this.Label55.Text = "输入口 3";
                this.Label54.Text = "输入口 4";
                this.Label50.Text = "输入口 5";
                this.Label19.Text = "紧急停机";
                this.GroupBox3.Text = "维护倒计时";
                this.GroupBox9.Text = "模块信息";
                this.Label117.Text = "模块日期";
                this.Label119.Text = "模块时间";
                this.Label12.Text = "软件版本";
                this.Label13.Text = "硬件版本";
                this.Label14.Text = "发布日期";
                this.GroupBox16.Text = "输出口";
                this.Label42.Text = "输出口 1";
                this.Label21.Text = "输出口 2";
                this.Label22.Text = "输出口 3";
                this.Label23.Text = "输出口 4";
                this.Label49.Text = "输出口 5";
                this.Label25.Text = "燃油继电器输出";
                this.Label26.Text = "起动继电器输出";
                this.GroupBox8.Text = "累计开机";
                this.Label93.Text = "时间";
                this.Label94.Text = "次数";
                this.GroupBox5.Text = "状态及延时";
                this.Label41.Text = "ATS状态";
                this.Label44.Text = "发电机状态";
                this.Label47.Text = "远程开机状态";
                this.GroupBox7.Text = "市电状态";
                this.Label18.Text = "过压";
                this.Label17.Text = "欠压";
                this.Label16.Text = "缺相";
            }

            else if (Common.Language == Common._Language.TW)
            {
                this.GroupBox2.Text = "發動機信息";
                this.Label110.Text = "發動機轉速";
                this.Label113.Text = "電池電壓";
                this.Label114.Text = "D+電壓";
                this.GroupBox1.Text = "傳感器信息";
                this.Label27.Text = "發動機溫度";
                this.Label28.Text = "機油壓力";
                this.Label29.Text = "燃油位";
                this.Label31.Text = "可編程傳感器";
                this.GroupBox11.Text = "發動機增强信息";
                this.Label104.Text = "冷却液壓力";
                this.Label105.Text = "燃油壓力";
                this.Label107.Text = "渦輪壓力";
                this.Label109.Text = "進氣口溫度";
                this.Label108.Text = "排氣口溫度";
                this.Label37.Text = "冷却液位";
                this.Label106.Text = "燃油溫度";
                this.Label39.Text = "機油溫度";
                this.Label112.Text = "燃油消耗";
                this.Label111.Text = "累計燃油消耗";
                this.GroupBox13.Text = "報警";
                this.Label43.Text = "停機報警";
                this.Label46.Text = "警告";
                this.GroupBox17.Text = "輸入口";
                this.Label56.Text = "輸入口 1";
                this.Label66.Text = "輸入口 2";
                this.Label55.Text = "輸入口 3";
                this.Label54.Text = "輸入口 4";
                this.Label50.Text = "輸入口 5";
                this.Label19.Text = "緊急停機";
                this.GroupBox3.Text = "維護倒計時";
                this.GroupBox9.Text = "模塊信息";
                this.Label117.Text = "模塊日期";
                this.Label119.Text = "模塊時間";
                this.Label12.Text = "軟件版本";
                this.Label13.Text = "硬件版本";
                this.Label14.Text = "發布日期";
                this.GroupBox16.Text = "輸出口";
                this.Label42.Text = "輸出口 1";
                this.Label21.Text = "輸出口 2";
                this.Label22.Text = "輸出口 3";
                this.Label23.Text = "輸出口 4";
                this.Label49.Text = "輸出口 5";
                this.Label25.Text = "燃油繼電器輸出";
                this.Label26.Text = "起動繼電器輸出";
                this.GroupBox8.Text = "累計開機";
                this.Label93.Text = "時間";
                this.Label94.Text = "次數";
                this.GroupBox5.Text = "狀態及延時";
                this.Label41.Text = "ATS狀態";
                this.Label44.Text = "發電機狀態";
                this.Label47.Text = "遠程開機狀態";
                this.GroupBox7.Text = "市電狀態";
                this.Label18.Text = "過壓";
                this.Label17.Text = "欠壓";
                this.Label16.Text = "缺相";
            }

            else
            {
                this.GroupBox2.Text = "Engine Info";
                this.Label110.Text = "Engine Speed";
                this.Label113.Text = "Battery Voltage";
                this.Label114.Text = "D+ Voltage";
                this.GroupBox1.Text = "Sensor Info";
                this.Label27.Text = "Engine Temp";
                this.Label28.Text = "Oil Pressure";
                this.Label29.Text = "Fuel Level";
                this.Label31.Text = "Flexible";
                this.GroupBox11.Text = "More Info";
                this.Label104.Text = "Coolant Press.";
                this.Label105.Text = "Fuel Press.";
                this.Label107.Text = "Turbo Press.";
                this.Label109.Text = "Inlet Temp";
                this.Label108.Text = "Exhaust Temp";
                this.Label37.Text = "Coolant Level";
                this.Label106.Text = "Fuel Temp";
                this.Label39.Text = "Oil Temp";
                this.Label112.Text = "Fuel Consume";
                this.Label111.Text = "Total Consume";
                this.GroupBox13.Text = "Alarms";
                this.Label43.Text = "Shutdown";
                this.Label46.Text = "Warn";
                this.GroupBox17.Text = "Digital Inputs";
                this.Label56.Text = "Input 1";
                this.Label66.Text = "Input 2";
                this.Label55.Text = "Input 3";
                this.Label54.Text = "Input 4";
                this.Label50.Text = "Input 5";
                this.Label19.Text = "Emergency Stop";
                this.GroupBox3.Text = "Next Maintenance Time";
                this.GroupBox9.Text = "Module Info";
                this.Label117.Text = "Date";
                this.Label119.Text = "Time";
                this.Label12.Text = "Software";
                this.Label13.Text = "Hardware";
                this.Label14.Text = "Issue Date";
                this.GroupBox16.Text = "Output";
                this.Label42.Text = "Output 1";
                this.Label21.Text = "Output 2";
                this.Label22.Text = "Output 3";
                this.Label23.Text = "Output 4";
                this.Label49.Text = "Output 5";
                this.Label25.Text = "Fuel Relay";
                this.Label26.Text = "Start Relay";
                this.GroupBox8.Text = "Accumulation Run";
                this.Label93.Text = "Time";
                this.Label94.Text = "Starts";
                this.GroupBox5.Text = "Status and Delay";
                this.Label41.Text = "ATS Status";
                this.Label44.Text = "Gen Status";
                this.Label47.Text = "Remote Start";
                this.GroupBox7.Text = "Mains Status";
                this.Label18.Text = "Over Volt";
                this.Label17.Text = "Under Volt";
                this.Label16.Text = "Loss of Phase";
            }
        }

        private void SetTip(ref PictureBox pic, string str_C, string str_TW, string str_E)
        {
            if (Common.Language == Common._Language.CN)
            {
                this.ToolTip1.SetToolTip(pic, str_C);
            }

            else if (Common.Language == Common._Language.TW)
            {
                this.ToolTip1.SetToolTip(pic, str_TW);
            }

            else
            {
                this.ToolTip1.SetToolTip(pic, str_E);
            }
        }

        private void ListBox1_Click(object sender, EventArgs e)
        {
            if (ListBox1.SelectedIndex != -1)
            {
                ToolTip1.Show(ListBox1.SelectedItem.ToString(), ListBox1);
            }
        }

        private void ListBox4_Click(object sender, EventArgs e)
        {
            if (ListBox4.SelectedIndex != -1)
            {
                ToolTip1.Show(ListBox4.SelectedItem.ToString(), ListBox4);
            }
        }

        private void Frm_GenStatus_Resize(object sender, EventArgs e)
        {
            if (Width > this.Panel1.Width)
            {
                this.Panel1.Left = (int)Math.Round((this.Width - this.Panel1.Width) / (double)2);
            }
            else
            {
                this.Panel1.Left = 10;
            }
        }
        #endregion
    }
}
