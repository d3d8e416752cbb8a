/* Stands in for Rockey4ND.dll, the Rockey4 dongle's library (ClsDongle.vb's Rockey call). There is
   no dongle here: every function answers ERR_NO_ROCKEY, so ClsDongle.Success stays False. Built by
   Super.vbproj with gcc into libRockey4ND.so beside Super.exe, where Mono looks for Rockey4ND.dll. */
#define ERR_NO_ROCKEY 3

short Rockey(short function, unsigned short *handle, unsigned int *lp1, unsigned int *lp2,
             unsigned short *p1, unsigned short *p2, unsigned short *p3, unsigned short *p4,
             unsigned char *buffer)
{
    return ERR_NO_ROCKEY;
}
