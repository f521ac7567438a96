/*
 * 代用品: PIC32 USB 書込装置（DLL_Pic32USB.DLL）の代わりをする共有ライブラリ。
 * 装置も DLL も入手出来ないため、プログラムの呼出し（Module1.vb の 4 関数）が必要とする所だけを
 * 本当に行う。pipe 0 のコマンド列を呼出しを跨いで解釈し、カセットの PRG 1MiB・CHR 1MiB・
 * ワークRAM 8KiB（始めは全て &HFF）を持ち、読取りにはそのメモリーから答える。
 * Mono は RamCassetteWriter.exe.config の dllmap でこれを読み込む。
 */
#include <string.h>

static unsigned char prg[0x100000], chr[0x100000], wram[0x2000];
static int ready;
static int mapper;                       /* 1, 4, 5: 最後に書かれたレジスタの種類 */
static unsigned char mmc1[4];            /* 制御, CHR0, CHR1, PRG */
static unsigned char mmc3[8], mmc3sel;   /* R0-R7 と $8000 の選択値 */
static unsigned char r5114, r5127;       /* MMC5 の $8000 窓と CHR */
static unsigned abus, latch;             /* アドレス線（&H31/&H32/&H34）とストローブ後の値 */
static int ctrl = 0xFF, pend = -1;       /* 制御線と出力待ちのデータ */
static unsigned char q[0x10000];         /* 読取り待ちのバイト */
static unsigned qh, qt;
static unsigned char cmd[8];
static int have, need, blk_left, blk_space;
static unsigned blk_addr;

static void init(void)
{
    if (ready) return;
    memset(prg, 0xFF, sizeof prg);
    memset(chr, 0xFF, sizeof chr);
    memset(wram, 0xFF, sizeof wram);
    ready = 1;
}

/* 制御値の選ぶ空間: 0 CHR, 1 PRG, 2 CPU バス */
static int space(int c)
{
    return !(c & 2) ? 0 : !(c & 4) ? 1 : 2;
}

/* アドレスが指すメモリー（無ければ NULL） */
static unsigned char *cell(int sp, unsigned a)
{
    unsigned b;
    if (sp == 0) {
        a &= 0x1FFF;
        if (mapper == 1)
            b = (mmc1[0] & 0x10) ? mmc1[1 + (a >> 12)] * 0x1000 + (a & 0xFFF) : (mmc1[1] & 0x1E) * 0x1000 + a;
        else if (mapper == 4)
            b = (a < 0x1000 ? (mmc3[a >> 11] & 0xFE) + ((a >> 10) & 1) : mmc3[2 + ((a >> 10) & 3)]) * 0x400 + (a & 0x3FF);
        else
            b = (r5127 & 0x7F) * 0x2000 + a;
        return &chr[b & 0xFFFFF];
    }
    if (sp == 2 && a >= 0x6000 && a < 0x8000) return &wram[a - 0x6000];
    if (sp == 2 || a < 0x8000 || a > 0xFFFF) return NULL;
    if (mapper == 1) {                    /* 16KiB（$C000 は最終バンク）か 32KiB、外側 256KiB は CHR1 の bit4 */
        b = (mmc1[0] & 8) ? (a < 0xC000 ? mmc1[3] : 0x0F) : (mmc1[3] & 0x0E) | ((a >> 14) & 1);
        b = ((mmc1[2] & 0x10) | (b & 0x0F)) * 0x4000 + (a & 0x3FFF);
    } else if (mapper == 4)
        b = mmc3[a < 0xA000 ? 6 : 7] * 0x2000 + (a & 0x1FFF);
    else
        b = (r5114 & 0x7F) * 0x2000 + (a & 0x1FFF);
    return &prg[b & 0xFFFFF];
}

static void put(int sp, unsigned a, int v)
{
    unsigned char *p;
    if (sp == 2 && a >= 0x5000 && a < 0x6000) {
        mapper = 5;
        if (a == 0x5114) r5114 = v;
        if (a == 0x5127) r5127 = v;
    } else if (sp == 2 && a >= 0x8000) {
        mapper = 4;
        if (a < 0xA000 && !(a & 1)) mmc3sel = v;
        else if (a < 0xA000) mmc3[mmc3sel & 7] = v;
    } else if ((p = cell(sp, a)) != NULL)
        *p = v;
}

static void queue(int v)
{
    q[qt++ & 0xFFFF] = v;
}

static int cmdlen(int c)
{
    switch (c) {
    case 0x0F: case 0xE1: case 0x3F: case 0x36: case 0x37:
    case 0x31: case 0x32: case 0x34: case 0x30: case 0x33:
        return 2;
    case 0x60: return 8;
    case 0xB0: case 0xB1: return 5;
    case 0xC1: case 0xC2: return 6;
    default: return 1;
    }
}

static void run(void)
{
    unsigned i, n;
    switch (cmd[0]) {
    case 0x31: abus = (abus & 0xFFFF00) | cmd[1]; break;
    case 0x32: abus = (abus & 0xFF00FF) | cmd[1] << 8; break;
    case 0x34: abus = (abus & 0x00FFFF) | cmd[1] << 16; break;
    case 0x87: latch = abus; break;
    case 0x30: pend = cmd[1]; break;
    case 0x33:
        ctrl = cmd[1];
        if (pend >= 0 && !(ctrl & 8)) {
            put(space(ctrl), latch, pend);
            pend = -1;
        }
        break;
    case 0x40: queue(0xFF); break;        /* 状態: bit7 = 消去完了 */
    case 0x60:
        n = cmd[1] | cmd[2] << 6 | cmd[3] << 14;
        for (i = 0; i < n; i++) {
            unsigned char *p = cell(space(ctrl), latch + i);
            queue(p ? *p : 0xFF);
        }
        break;
    case 0xB0: case 0xB1:                 /* 後に続く 64 バイト単位のデータを書く */
        blk_left = (cmd[1] * 256 + cmd[2]) * 64;
        blk_space = space(cmd[3]);
        blk_addr = cmd[0] == 0xB0 ? latch : blk_space == 1 ? 0x8000 : 0;
        break;
    case 0xC1:
        mapper = 1;
        mmc1[((cmd[1] << 8 | cmd[2]) >> 13) & 3] = cmd[3] & 0x1F;
        break;
    case 0xC2:
        if (space(cmd[4]) == 1) memset(prg, 0xFF, sizeof prg);
        if (space(cmd[4]) == 0) memset(chr, 0xFF, sizeof chr);
        break;
    }
}

int DLL_Pic32USB_INIT(int *handle, unsigned char *firmware, unsigned char *ver_nam)
{
    init();
    *handle = 1;
    return 0;
}

int DLL_Pic32USB_CLOSE(int *handle)
{
    return 0;
}

int DLL_Pic32USB_BULK_WRITE(int *handle, int pipe, unsigned char *buf, int len)
{
    int i;
    init();
    for (i = 0; pipe == 0 && i < len; i++) {
        if (blk_left > 0) {
            put(blk_space, blk_addr++, buf[i]);
            blk_left--;
            continue;
        }
        if (have == 0) need = cmdlen(buf[i]);
        cmd[have++] = buf[i];
        if (have == need) {
            run();
            have = 0;
        }
    }
    return len;
}

int DLL_Pic32USB_BULK_READ(int *handle, int pipe, unsigned char *buf, int len)
{
    int i;
    for (i = 0; i < len; i++)
        buf[i] = qh != qt ? q[qh++ & 0xFFFF] : 0xFF;
    return len;
}
