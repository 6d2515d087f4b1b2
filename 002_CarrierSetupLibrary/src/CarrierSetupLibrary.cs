/*
 * Registers one airline carrier in a printer driver INI file and copies its logo files into the
 * application's logo folder. SetCarrierName reads the carrier held in the field set by the
 * constructor or the Carrier property. It calls ExistSameData to warn before an overwrite, then
 * writes the AIRLINE entry through clsIni and the AIRLINECODE line through SetIniStringArrays. The
 * array helpers read the whole file with ReadAllLines, scan one section line by line, and write
 * the whole file back.
 */
using Microsoft.VisualBasic;
using System;
using System.Runtime.InteropServices;

namespace CarrierSetupLibrary
{

	public class CarrierSetupLibrary
	{

		#region "フィールド"

		/// <summary>
		/// Set to a new Carrier by the constructor and replaceable through the Carrier property;
		/// assigning null makes SetCarrierName return 4.
		/// </summary>
		private CALPSLibrary.Carrier mobjCarrier;
		#endregion

		#region "INI アクセス用API関数定義"
		[DllImport("kernel32.dll", EntryPoint = "GetPrivateProfileString", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int GetPrivateProfileString([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpApplicationName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpKeyName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpDefault, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpReturnedString, int nSize, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);

		#endregion

		#region "メソッド"

		/// <summary>
		/// Returns 4 if no carrier is set, 5 if the printer type is null or is not the one
		/// supported string, and 3 if the user cancels the overwrite. It returns 1 once the logos
		/// are copied, 2 if the copy throws, and 0 if either INI write fails.
		/// </summary>
		public int SetCarrierName(CALPSLibrary.App objClApp, string sCarrierFilePath)
		{
			int ret = 0;
			bool ret2 = false;
			CALPSLibrary.clsIni clIni = new CALPSLibrary.clsIni(objClApp.DriverFile);
            CALPSLibrary.Carrier objCarrier = null;
            if (this.mobjCarrier == null)
            {
                return 4;
            }
            else {
                if (this.mobjCarrier.PrinterType == null)
                {
                    return 5;
                }											
                else {
                    if (this.mobjCarrier.PrinterType != "Canon LX-D5500") {
                        return 5;
                    }
                    else {
                        objCarrier = this.mobjCarrier;

                        // Asks only when the exact full line, such as "125=BA,file", already
                        // exists under the AIRLINECODE header.
                        if (this.ExistSameData("[AIRLINECODE]", objCarrier.ThreeCode + "=" + objCarrier.TwoLetter + "," + objCarrier.File, objClApp.DriverFile)) {
                            //同じレコードがないかどうかを警告するメッセージ
                            if (Interaction.MsgBox("既に " + objCarrier.TwoLetter + "-" + objCarrier.ThreeCode + " : " + objCarrier.Name + " は登録されています。\r\n\r\n上書きしてよろしいですか?", Constants.vbOKCancel | Constants.vbQuestion) == MsgBoxResult.Cancel ) {
                                return 3;
                            }
                        }
                        string sValue = objCarrier.ThreeCode + "," + objCarrier.File;
                        ret2 = clIni.SetIniString("AIRLINE", objCarrier.TwoLetter, sValue);
                        if (ret2) {
                            string sKey = objCarrier.ThreeCode + "=" + objCarrier.TwoLetter + "," + objCarrier.File;
                            string sNewData = objCarrier.ThreeCode + "=" + objCarrier.TwoLetter;
                            // The match uses the first 6 characters of the new line, which is the
                            // "three-code=two-letter" prefix when those codes have 3 and 2
                            // characters. An existing "125=BA,old" is therefore replaced by
                            // "125=BA,new" instead of being added again.
                            ret2 = this.SetIniStringArrays("[AIRLINECODE]", sNewData, 6, sKey, objClApp.DriverFile);
                        }
                        if (ret2)
                        {
                            try
                            {
                                string sDirinfo;
                                string[] fileListing;
                                // Every file in the "Files" folder next to the carrier file is
                                // copied, overwriting same-named logos; files copied before an
                                // exception stay in place.
                                sDirinfo = System.IO.Path.GetDirectoryName(sCarrierFilePath) + "\\Files";
                                fileListing = System.IO.Directory.GetFiles(sDirinfo, "*.*");
                                foreach (string sFileRead in fileListing) {
                                    System.IO.File.Copy(sFileRead, objClApp.LogoFolder + "\\" + System.IO.Path.GetFileName(sFileRead), true);
                                }
                                ret = 1;
                            }
                            catch (Exception e)
                            {
                                ret = 2;
                            }
                        } 
                        clIni.Close();
                    }
                }
            }
            return ret;
		}

		/// <summary>
		/// Returns the index of the first line in the section that starts with the
		/// iKeyLen-character key, with the line itself in sOutData, or -1 and an empty string. Any
		/// exception inside the scan is swallowed.
		/// </summary>
		public long GetIniStringArrays(string sSection, string sKey, int iKeyLen, ref string sOutData, string pIniPath = "", int iOffSet = 0)
		{
			bool bRetSession = false;
			long lRet = -1;

			sOutData = "";
            string[] iniData = System.IO.File.ReadAllLines(pIniPath);
			try {
				int point;
                for (int i = iOffSet; i <= iniData.Length - 1; i++) {
					if (!bRetSession) {
						// The header only has to contain sSection, case-sensitively, not equal it.
						point = Strings.InStr(iniData[i], sSection, CompareMethod.Binary);
						if (point > 0) {
							// Steps past the header so that the same pass already examines the
							// first entry line.
							i += 1;
							bRetSession = true;
						}
					}
					if (bRetSession) {
						if (iniData[i].Trim().Length == 0) {
							continue;
						}
						//セッション終了判定 --->次のセッションになる
						if (iniData[i].Substring(0, 1) == "[") {
							break;
						}
						if (iniData[i].Length >= iKeyLen && sKey == iniData[i].Substring(0, iKeyLen)) {
							sOutData = iniData[i];
							lRet = i;
							break;
						}
					}
				}

			}
			catch (Exception ex) {
					
			}

			return lRet;
		}
		
		/// <summary>
		/// A missing file throws from ReadAllLines before the try block starts. Exceptions during
		/// the scan or write show a message box and return false.
		/// </summary>
		public bool SetIniStringArrays(string sSection, string sKey, int iKeyLen, string sSetData, string pIniPath = "", int iOffSet = 0)
		{
			bool bRetSession = false;
			bool bRetWrite = false;
			int lastRecords = 0;
			int point;
			string[] iniData = System.IO.File.ReadAllLines(pIniPath);
			bool bRetVal = false;

			try {
                for (int lLoop = iOffSet; lLoop <= iniData.Length - 1; lLoop++) {
					if (!bRetSession) {
						point = Strings.InStr(iniData[lLoop], sSection, CompareMethod.Binary);
						if (point > 0) {
							// lastRecords tracks the insertion point: just after the header, and
							// later just after the last non-blank line of the section.
							lastRecords = lLoop + 1;
							bRetSession = true;
							continue;
						}
					}

					if (bRetSession) {
						if (iniData[lLoop].Trim() == "") {

						}
						else {
							//セッション終了判定 --->次のセッションになる
							//:最終レコードを残しておく
							if (iniData[lLoop].Substring(0, 1) == "[") {
								break;
							}
							if (iniData[lLoop].Trim().Length >= iKeyLen) {
								if (sKey == iniData[lLoop].Substring(0, iKeyLen)) {
									//キーが存在するので標準？の書き込み(上書き）

									iniData[lLoop] = sSetData;
                                    System.IO.File.WriteAllLines(pIniPath, iniData);
									bRetVal = (lLoop != 0);
									bRetWrite = true;
									break;
								}
							}
							// Blank lines skip this update, so a new entry goes before any
							// trailing blank lines.
							lastRecords = lLoop + 1;
						}
					}
				}

				//セッションが存在している場合で
				if (bRetSession) {
					//:キーが存在していない場合で
					if (!bRetWrite) {
						//値を書き込まずに終了していた場合で条件を満たした場合
						int readOffset = 0;
                        // For lines ["[A]","k=1","[B]"] with section "[A]", lastRecords ends at 2,
                        // which gives ["[A]","k=1",new,"[B]"].
                        string[] iniDataAdd = new string[iniData.Length + 1];
                        for (int i = 0; i <= iniDataAdd.Length - 1; i++) {
							// The new line goes at index lastRecords: just after the section's
							// last entry, or just after its header when it has none.
							if (lastRecords == i) {
								iniDataAdd[i] = sSetData;
							}
							else {
								iniDataAdd[i] = iniData[readOffset];
								readOffset += 1;
							}
						}

                        System.IO.File.WriteAllLines(pIniPath, iniDataAdd);
					}
                }
				// The result reports whether the section was found, whether the line was replaced
				// or inserted.
				bRetVal = bRetSession;
			}
			catch (Exception ee) {
				Interaction.MsgBox("エラー発生", MsgBoxStyle.Critical);
					
			}
			return bRetVal;
		}

		/// <summary>
		/// Unlike the array helpers, both the header and the entry must match whole lines exactly.
		/// The search ends at the next header and returns false if the section is absent.
		/// </summary>
		public bool ExistSameData(string sSection, string sKey, string pIniPath = "")
		{
			bool bRetVal = false;
			bool bRetSession = false;

			string[] iniData = System.IO.File.ReadAllLines(pIniPath);
            for (int lLoop = 0; lLoop <= iniData.Length - 1; lLoop++)
            {

				if (iniData[lLoop].Length > 0 && iniData[lLoop].Substring(0, 1) == "[")
				{
					if (iniData[lLoop] == sSection)
					{
						bRetSession = true;
					}
					else
					{
						if (bRetSession)
						{
							bRetVal = false;
							break;
						}
					}
				}
				else
				{
					if (bRetSession)
					{
						if (iniData[lLoop] == sKey)
						{
							bRetVal = true;
							break;
						}
					}
				}

			}

			return bRetVal;
		}
		#endregion

		#region "プロパティ"

		public CALPSLibrary.Carrier Carrier {
			set { this.mobjCarrier = value; }
			get { return this.mobjCarrier; }
		}
		#endregion
		//━━━┓
		//┃ｼﾞｪﾈﾚｰﾀ
		//┗━━━
		public CarrierSetupLibrary()
		{
			//:航空会社ライブラリ
			mobjCarrier = new CALPSLibrary.Carrier();
		}
	}
}
